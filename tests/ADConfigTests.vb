Imports System.Reflection

''' <summary>
''' The jobs of the Default Configuration list and its entry dialog, through the forms as the menu
''' program opens them, on the rows that SetSessionAndRows writes.
''' </summary>
Public Class ADConfigTests
    Inherits FormTestBase

    <Test> Public Sub OpenList_ShowsTitleAccessAndActiveEntriesByConfigId()
        sAccess = "1101"
        Dim list As ADConfig = OpenList()
        Dim version As String = FileVersionInfo.GetVersionInfo(GetType(ADConfig).Assembly.Location).FileVersion
        Assert.IsNotEmpty(version)
        Assert.AreEqual("Default Configuration @ Test Company (tester) Ver. " & version, list.Text)
        Assert.IsTrue(list.BAdd.Enabled)
        Assert.IsTrue(list.BEdt.Enabled)
        Assert.IsFalse(list.BDel.Enabled)
        Assert.AreEqual({1, 2}, ListedIds(list))
    End Sub

    <Test> Public Sub EditRecord_LocksAllButValue_AndSavesItWithoutAddingRows()
        Dim list As ADConfig = OpenList()
        list.FindGrid.CurrentCell = list.FindGrid.Rows(1).Cells(0)
        Dim shown As String = ""
        Dim locked As Boolean
        OnDialogs(Sub(dlg As Form)
                      Dim upd As ADConfigUpd = dlg
                      shown = upd.configid.Text & " " & upd.propname.Text & " " & upd.propvalue.Text
                      locked = upd.propname.ReadOnly AndAlso Not upd.proptype.Enabled AndAlso
                               upd.propdefavalue.ReadOnly AndAlso Not upd.propvalue.ReadOnly
                      upd.propvalue.Text = "EUR"
                      upd.cmdSav.PerformClick()
                      If upd.Visible Then upd.Close()
                  End Sub)
        list.BEdt.PerformClick()
        Assert.AreEqual("2 CURRENCY PHP", shown)
        Assert.IsTrue(locked)
        Assert.AreEqual(3, Rows("select * from adconfig").Rows.Count)
        Assert.AreEqual("EUR", Rows("select PropValue from adconfig where ConfigId=2").Rows(0)(0))
        Assert.AreEqual("EUR", list.FindGrid.Rows(1).Cells("PropValue").Value)
    End Sub

End Class
