#!/usr/bin/env bash
# Installs what is missing, starts a private MariaDB on 127.0.0.1:3307 with the adconfig schema,
# then builds and runs the tests (scripts/run.sh test) or starts the example menu (scripts/run.sh example).
set -euo pipefail
cd "$(dirname "$0")/.."
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v mariadbd >/dev/null || need="$need mariadb-server"
command -v xvfb-run >/dev/null || need="$need xvfb xauth"
command -v openbox >/dev/null || need="$need openbox"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi

db=${ADCONFIG_DBDIR:-/tmp/adconfig-db}
if ! mariadb-admin --socket="$db/sock" -uroot ping >/dev/null 2>&1; then
  rm -rf "$db" && mkdir -p "$db"
  mariadb-install-db --no-defaults --datadir="$db/data" --auth-root-authentication-method=normal >"$db/install.log"
  mariadbd --no-defaults --datadir="$db/data" --socket="$db/sock" --port=3307 --bind-address=127.0.0.1 \
    --lower-case-table-names=1 --user=root >"$db/server.log" 2>&1 &
  for _ in $(seq 60); do mariadb-admin --socket="$db/sock" -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb --socket="$db/sock" -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS adconfig;
CREATE USER IF NOT EXISTS 'adconfig'@'127.0.0.1' IDENTIFIED BY 'adconfig';
GRANT ALL ON adconfig.* TO 'adconfig'@'127.0.0.1';
SQL
mariadb --socket="$db/sock" -uroot adconfig <src/adconfig.sql
export ADCONFIG_DSN="server=127.0.0.1;port=3307;database=adconfig;uid=adconfig;pwd=adconfig;SslMode=None"
export MONO_IOMAP=all

# Runs a command under Xvfb with openbox.
on_xvfb() {
  xvfb-run -a -s "-screen 0 1280x1024x24" bash -c 'openbox >/dev/null 2>&1 & sleep 1; "$@"' _ "$@"
}

case "${1:-test}" in
  test)
    dotnet build tests/ADCONFIG.Tests.vbproj -nologo -v q
    runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3" -name nunit3-console.exe)
    rm -f tests/bin/TestResult.xml
    status=0
    on_xvfb timeout 1200 mono "$runner" tests/bin/Debug/net48/ADCONFIG.Tests.dll --noheader --inprocess --result=tests/bin/TestResult.xml || status=$?
    sed -n 's/.*<test-run [^>]* passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' tests/bin/TestResult.xml
    exit $status ;;
  example)
    dotnet build example/ADCONFIG.Example.vbproj -nologo -v q
    example=(mono example/bin/Debug/net48/ADCONFIG.Example.exe "$ADCONFIG_DSN" "${2:-1111}")
    if [ -n "${DISPLAY:-}" ]; then "${example[@]}"; else on_xvfb "${example[@]}"; fi ;;
esac
