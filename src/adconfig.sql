-- The adconfig table that ADConfig lists and ADConfigUpd writes.
CREATE TABLE IF NOT EXISTS adconfig (
  ConfigId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  PropName VARCHAR(100),
  PropType VARCHAR(100),
  PropValue VARCHAR(100),
  PropDefaValue VARCHAR(100),
  BranCode VARCHAR(20),
  iscancel INT DEFAULT 0
);
