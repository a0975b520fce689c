Imports System.Reflection

''' <summary>
''' The jobs of the Default Configuration list and its entry dialog, through the forms as the menu
''' program opens them, on the rows that SetSessionAndRows writes.
''' </summary>
Public Class ADConfigTests
    Inherits FormTestBase

    ''' <summary>
    ''' With sAccess "1101" the third flag (delete) is off, so only BDel is disabled. The title
    ''' joins sMenudesc, sCompName, sUserId and the assembly file version. Of the rows
    ''' SetSessionAndRows writes (ids 2, 1, 3), id 3 has iscancel 1, so only 1 and 2 are listed, in
    ''' ConfigId order rather than insert order.
    ''' </summary>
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

    ''' <summary>
    ''' The inserted row takes ConfigId 4, because truncate resets the counter and ids 1 to 3 are
    ''' taken. "RENC" falls inside CURRENCY only, so the list narrows as the text changes.
    ''' </summary>
    <Test> Public Sub Find_NarrowsListByName_AndTakesQuotesAndBackslashes()
        Sql("insert into adconfig(PropName,PropType,PropValue,PropDefaValue) values ('O''Brien','CHARACTER','x','x')")
        Dim list As ADConfig = OpenList()
        list.FindString.Text = "RENC"
        Assert.AreEqual({2}, ListedIds(list))
        list.FindString.Text = "O'Brien"
        Assert.AreEqual({4}, ListedIds(list))
        ' The backslash stays inside the string literal, where LIKE takes it as escaping the quote.
        list.FindString.Text = "O\'Brien"
        Assert.AreEqual({4}, ListedIds(list))
    End Sub

    ''' <summary>
    ''' The handler is registered before the click because BAdd opens a modal dialog and
    ''' PerformClick does not return until that dialog closes. The dialog's state is therefore
    ''' captured inside the handler and asserted afterwards.
    ''' </summary>
    <Test> Public Sub AddRow_OpensEmptyEditableDialog_AndSavesTheEntry()
        Dim list As ADConfig = OpenList()
        Dim isNew, editable, closedBySave As Boolean
        OnDialogs(Sub(dlg As Form)
                      Dim upd As ADConfigUpd = dlg
                      isNew = upd.configid.Text = "**NEW**" AndAlso upd.propname.Text = ""
                      editable = Not upd.propname.ReadOnly AndAlso upd.proptype.Enabled AndAlso
                                 Not upd.propvalue.ReadOnly AndAlso Not upd.propdefavalue.ReadOnly
                      upd.propname.Text = "TAXRATE"
                      upd.proptype.Text = "NUMERIC"
                      upd.propvalue.Text = "12"
                      upd.propdefavalue.Text = "0"
                      upd.cmdSav.PerformClick()
                      ' A dialog still visible after cmdSav means the save did not close it; it is
                      ' closed here so the click on BAdd can return.
                      closedBySave = Not upd.Visible
                      If upd.Visible Then upd.Close()
                  End Sub)
        list.BAdd.PerformClick()
        Assert.IsTrue(isNew)
        Assert.IsTrue(editable)
        Assert.IsTrue(closedBySave)
        ' The new entry is stored with iscancel 0, so it appears as id 4 after the existing active
        ' ids 1 and 2.
        Dim saved As DataTable = Rows("select * from adconfig where PropName='TAXRATE'")
        Assert.AreEqual(1, saved.Rows.Count)
        Assert.AreEqual({"NUMERIC", "12", "0", 0}, {saved.Rows(0)("PropType"), saved.Rows(0)("PropValue"), saved.Rows(0)("PropDefaValue"), saved.Rows(0)("iscancel")})
        Assert.AreEqual({1, 2, 4}, ListedIds(list))
    End Sub

    ''' <summary>
    ''' Each save is tried with one more field filled in. The warning order therefore shows the
    ''' check order: value, type, default value, name, and then the duplicate-name check. CURRENCY
    ''' already exists from SetSessionAndRows. After every refusal the table still holds its 3 rows
    ''' and the dialog stays open.
    ''' </summary>
    <Test> Public Sub Save_RefusesEmptyFieldsAndExistingName_AndWritesNothing()
        Dim upd As New ADConfigUpd
        upd.configid.Text = "**NEW**"
        upd.Show()
        Dim warnings As New List(Of String)
        ' Each message box is recorded and answered OK so that cmdSav.PerformClick returns.
        OnDialogs(Sub(box As Form)
                      warnings.Add(MessageText(box))
                      Answer(box, "OK")
                  End Sub)
        upd.propname.Text = "TAXRATE"
        upd.cmdSav.PerformClick()
        upd.propvalue.Text = "12"
        upd.cmdSav.PerformClick()
        upd.proptype.Text = "NUMERIC"
        upd.cmdSav.PerformClick()
        upd.propname.Text = ""
        upd.propdefavalue.Text = "0"
        upd.cmdSav.PerformClick()
        upd.propname.Text = "CURRENCY"
        upd.cmdSav.PerformClick()
        Assert.AreEqual({"Invalid Property Value!", "Invalid Property Type!", "Invalid Property Default Value!",
                         "Invalid Property Name!", "Invalid Property Name, it already exist, please edit instead of Add New"}, warnings)
        Assert.AreEqual(3, Rows("select * from adconfig").Rows.Count)
        Assert.IsTrue(upd.Visible)
    End Sub

    ''' <summary>
    ''' Grid row 1 is ConfigId 2 because the list is sorted by id. Only the value stays editable. A
    ''' value containing a backslash must come back unchanged from both the table and the refreshed
    ''' grid, and the row count must stay 3.
    ''' </summary>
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
                      upd.propvalue.Text = "C:\Reports"
                      upd.cmdSav.PerformClick()
                      If upd.Visible Then upd.Close()
                  End Sub)
        list.BEdt.PerformClick()
        Assert.AreEqual("2 CURRENCY PHP", shown)
        Assert.IsTrue(locked)
        Assert.AreEqual(3, Rows("select * from adconfig").Rows.Count)
        Assert.AreEqual("C:\Reports", Rows("select PropValue from adconfig where ConfigId=2").Rows(0)(0))
        Assert.AreEqual("C:\Reports", list.FindGrid.Rows(1).Cells("PropValue").Value)
    End Sub

    ''' <summary>
    ''' The same double-click is made under "1101" (edit on) and "1011" (edit off). A count of
    ''' exactly 1 shows the dialog opens only when the edit flag is on.
    ''' </summary>
    <Test> Public Sub DoubleClick_OpensEntryOnlyWhileEditingIsAllowed()
        Dim opened As Integer = 0
        OnDialogs(Sub(dlg As Form)
                      opened += 1
                      dlg.Close()
                  End Sub)
        For Each access As String In {"1101", "1011"}
            sAccess = access
            Dim list As ADConfig = OpenList()
            ' OnCellDoubleClick is protected, so it is reached by reflection to raise
            ' CellDoubleClick on the first cell without a real mouse.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(list.FindGrid, {New DataGridViewCellEventArgs(0, 0)})
            ' DoEvents lets a dialog opened from the event be shown and closed by the handler
            ' before the list closes.
            Application.DoEvents()
            list.Close()
        Next
        Assert.AreEqual(1, opened)
    End Sub

    ''' <summary>
    ''' Deleting sets iscancel to 1 rather than removing the row. "No" leaves both the table and the
    ''' list unchanged. Any other message box is answered OK.
    ''' </summary>
    <Test> Public Sub DeleteRecord_CancelsEntryOnYes_AndLeavesItOnNo()
        Dim list As ADConfig = OpenList()
        Dim reply As String = "No"
        OnDialogs(Sub(box As Form) Answer(box, If(MessageText(box).StartsWith("Are You Sure"), reply, "OK")))
        list.BDel.PerformClick()
        Assert.AreEqual(0, Rows("select iscancel from adconfig where ConfigId=1").Rows(0)(0))
        Assert.AreEqual({1, 2}, ListedIds(list))
        reply = "Yes"
        list.BDel.PerformClick()
        Assert.AreEqual(1, Rows("select iscancel from adconfig where ConfigId=1").Rows(0)(0))
        Assert.AreEqual({2}, ListedIds(list))
    End Sub

    <Test> Public Sub Preview_BuildsReportFromGrid_AndOpensViewer()
        ' The name and value contain <, > and &, so the report must escape them, e.g. A<b>&C
        ' becomes A&lt;b&gt;&amp;C.
        Sql("insert into adconfig(PropName,PropType,PropValue,PropDefaValue) values ('A<b>&C','CHARACTER','<i>x</i>','x')")
        Dim list As ADConfig = OpenList()
        ' ConvertToHtmlFile is private and returns the HTML text, so it is called by reflection.
        Dim html As String = GetType(ADConfig).GetMethod("ConvertToHtmlFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, Nothing)
        StringAssert.Contains("<h5>DEFAULT CONFIGURATION</center></h5>", html)
        StringAssert.Contains("<h5>TEST COMPANY PRINT</center></h5>", html)
        For Each header As String In {"ConfigId", "PropName", "PropType", "PropValue", "PropDefaValue", "BranCode"}
            StringAssert.Contains(">" & header & "</td>", html)
        Next
        StringAssert.Contains(">DECIMALS</td>", html)
        StringAssert.Contains(">CURRENCY</td>", html)
        StringAssert.DoesNotContain("OLDRATE", html)
        StringAssert.Contains(">A&lt;b&gt;&amp;C</td>", html)
        StringAssert.Contains(">&lt;i&gt;x&lt;/i&gt;</td>", html)
        ' Splitting on the row marker gives one more piece than there are markers. The count
        ' therefore equals the number of grid rows, which excludes the cancelled OLDRATE.
        Assert.AreEqual(list.FindGrid.Rows.Count, html.Split({"<tr align='left'"}, StringSplitOptions.None).Length - 1)
        Dim viewer As Form = Nothing
        OnDialogs(Sub(dlg As Form)
                      viewer = dlg
                      dlg.Close()
                  End Sub)
        list.cmdPrvw.PerformClick()
        Assert.IsInstanceOf(Of ShowHTMLRpt)(viewer)
    End Sub

    ''' <summary>
    ''' Both forms are opened with ShowDialog so that each runs its own loop while the handler sends
    ''' Enter.
    ''' </summary>
    <Test> Public Sub Enter_MovesFocusToNextField_InBothForms()
        Dim list As New ADConfig
        Dim upd As New ADConfigUpd
        upd.configid.Text = "**NEW**"
        Dim fields As New Dictionary(Of Form, Control) From {{list, list.FindString}, {upd, upd.propname}}
        Dim focusAfterEnter As New List(Of Control)
        OnDialogs(Sub(dlg As Form)
                      dlg.Activate()
                      fields(dlg).Focus()
                      SendKeys.Send("{ENTER}")
                      ' The 500 ms timer gives the Enter key time to be processed before
                      ' ActiveControl is read. The form is then closed so that ShowDialog returns
                      ' and the next form can open.
                      Dim check As New Timer With {.Interval = 500}
                      AddHandler check.Tick, Sub()
                                                 check.Dispose()
                                                 focusAfterEnter.Add(dlg.ActiveControl)
                                                 dlg.Close()
                                             End Sub
                      check.Start()
                  End Sub)
        list.ShowDialog()
        upd.ShowDialog()
        Assert.AreEqual(2, focusAfterEnter.Count)
        Assert.AreNotSame(list.FindString, focusAfterEnter(0))
        Assert.AreNotSame(upd.propname, focusAfterEnter(1))
    End Sub

    ''' <summary>
    ''' Both forms are closed through their cmdExt buttons. An empty OpenForms list shows they were
    ''' closed rather than only hidden.
    ''' </summary>
    <Test> Public Sub Close_ClosesEachForm()
        Dim list As ADConfig = OpenList()
        Dim upd As New ADConfigUpd
        upd.configid.Text = "1"
        upd.Show()
        upd.cmdExt.PerformClick()
        list.cmdExt.PerformClick()
        Assert.IsFalse(upd.Visible)
        Assert.IsFalse(list.Visible)
        Assert.AreEqual(0, OpenForms().Count)
    End Sub
End Class
