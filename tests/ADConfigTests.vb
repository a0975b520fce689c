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

End Class
