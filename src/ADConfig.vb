' Lists the active rows of the ADConfig table in a read-only grid, filters them by property name,
' opens the ADConfigUpd dialog to add or change a row, marks a row cancelled, and shows the list
' as an HTML report. Load sets the caption and the add, edit and delete rights, then calls
' Find_Now. Every refresh path reuses Find_Now to rebuild the query and rebind the grid. Add and
' edit set the shared sSelectedconfigid before opening the dialog; Find_Now copies a nonzero value
' of it into mconfigid and then resets it to zero. Deletion sets iscancel, and the list query
' leaves those rows out.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient

Public Class ADConfig

    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    Dim AddMode As VariantType
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    ''' <summary>
    ''' Set by Find_Now from a nonzero sSelectedconfigid, so it holds the id last chosen for edit or
    ''' delete.
    ''' </summary>
    Dim mconfigid As Integer
    ''' <summary>
    ''' Holds the result of the last Find_Now query; the grid is bound to its default view.
    ''' </summary>
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    Dim mCurrDate As Date
    Dim dtTable As DataTable = New DataTable("RptTable")

    ''' <summary>
    ''' Makes Enter act like Tab on common input controls, so a user can move through the form's
    ''' fields with Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' For a key message, WParam carries the virtual key code, so this compares it with the
        ' Enter key code rather than with keyData.
        Dim wParam As Integer = msg.WParam.ToInt32
        Dim nRetValue As Boolean
        Select Case wParam
            Case Keys.Enter
                ' Both sides are upper-cased, so the match ignores case; for example
                ' "Checkbox".ToUpper gives "CHECKBOX", which equals the upper-cased type name of a
                ' CheckBox.
                Dim strConName As String = Me.ActiveControl.GetType.Name.Trim.ToUpper
                If strConName = "NumericUpDown".ToUpper Then
                    ' Sends a Tab keystroke to move focus to the next control, and returns True so
                    ' the Enter itself counts as handled.
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "TextBox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "RadioButton".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "DateTimePicker".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "ComboBox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "Checkbox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "TabControl".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    nRetValue = True
                ElseIf strConName = "Splitcontainer".ToUpper Then
                Else
                    nRetValue = MyBase.ProcessCmdKey(msg, keyData)
                End If

            Case Else
                nRetValue = MyBase.ProcessCmdKey(msg, keyData)
        End Select

        Return nRetValue
    End Function

    Private Sub ADConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileversion As String
        Dim filename As String = ""
        Dim compname As String

        fileversion = ""
        ' The version is read from a file named after this form's assembly plus ".dll" in
        ' sComponentPath; if that file is missing, the caption shows an empty version.
        compname = Me.GetType.Assembly.GetName.Name
        filename = compname + ".dll"
        If File.Exists(sComponentPath + "\" + filename) Then
            Dim vi As FileVersionInfo
            vi = FileVersionInfo.GetVersionInfo(sComponentPath + "\" + filename)
            fileversion = vi.FileVersion
        End If

        Me.Text = sMenudesc + " @ " + sCompName + " (" + sUserId + ")" + " Ver. " + fileversion
        ' Each character of sAccess is a flag where "1" grants the right; for example "1101"
        ' allows add, edit and print but not delete. A shorter string makes Mid return "", so the
        ' missing rights stay False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        Me.Tag = sFormpara
        mCurrDate = Format(Date.Now, sDtFormatMMM)
        Me.KeyPreview = True
        ' Starts on TabPage1, the same tab RefrPrnt switches back to before printing.
        Me.TabControl1.SelectedTab = TabPage1
        BAdd.Enabled = AlowAdd
        BEdt.Enabled = AlowEdt
        BDel.Enabled = AlowDel
        Call Find_Now()
    End Sub

    Private Sub Find_Now()
        With FindGrid.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(FindGrid.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With FindGrid
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With
        ' Rebuilt from scratch on every call, so the filter always reflects the current FindString
        ' text.
        mFindQuery = "select a.ConfigId,a.PropName,a.PropType,a.PropValue,a.PropDefaValue,a.BranCode "
        mFindQuery = mFindQuery + "from ADConfig a "
        ' Rows with iscancel at 1 or above are hidden; BDel_Click relies on this to drop a
        ' cancelled entry from the list.
        mFindQuery = mFindQuery + "where (a.iscancel is null or a.iscancel<=0) "
        ' An empty or blank search box skips the name filter and lists every active row.
        If Len(Trim(FindString.Text)) > 0 Then
            mFindQuery = mFindQuery + "and a.PropName like '%" + SqlText(Trim(FindString.Text)) + "%' "
        End If
        ' Sorts by the first selected column, ConfigId.
        mFindQuery = mFindQuery + "order by 1 "
        dtFindHelpData = getdata(dsnCompType, dsnCompStr, mFindQuery)

        FindGrid.DataSource = dtFindHelpData.DefaultView
        FindGrid.ReadOnly = True
        ' Captures the id set by EditMe or BDel_Click and then clears the shared value, so a later
        ' call does not pick up a stale id.
        If sSelectedconfigid <> 0 Then
            mconfigid = sSelectedconfigid
        End If
        sSelectedconfigid = 0
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Find_Now()
    End Sub

    Private Sub FindNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Find_Now()
    End Sub
    Private Sub FindItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Find_Now()
    End Sub

    Private Sub ADConfig_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call RefrPrnt(2)
    End Sub
    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrvw.Click
        Call RefrPrnt(1)
    End Sub
    ''' <summary>
    ''' Values 1 (preview) and 2 (print) both build the same HTML and show it in a modal ShowHTMLRpt
    ''' window; any other value does nothing.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        Dim rpt As ShowHTMLRpt
        Dim strConv As String = ""
        Me.TabControl1.SelectedTab = TabPage1
        If destout = 1 Or destout = 2 Then
            Me.Cursor = Cursors.AppStarting
            ' Builds the HTML from the rows currently in FindGrid, so the report follows the
            ' active name filter.
            strConv = ConvertToHtmlFile()
            Me.Cursor = Cursors.Default
            rpt = New ShowHTMLRpt
            With rpt
                .WebBrowser1.DocumentText = strConv
                .ShowDialog()
                ' Disposes the report window after the modal dialog closes.
                .Dispose()
            End With
        End If
    End Sub
    Private Sub cmdExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call Find_Now()
    End Sub

    Private Sub FindGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FindGrid.CellContentClick
    End Sub

    ''' <summary>
    ''' Clears sSelectedconfigid and puts the literal **NEW** in the dialog's configid box instead
    ''' of an id, then requeries after the modal dialog closes so any saved row appears.
    ''' </summary>
    Private Sub BAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd.Click
        Dim obj As ADConfigUpd
        sSelectedconfigid = 0
        obj = New ADConfigUpd
        With obj
            .configid.Text = "**NEW**"
            .ShowDialog()
            .Dispose()
        End With
        Call Find_Now()
    End Sub

    Private Sub FindGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FindGrid.CellDoubleClick
        ' Double-click edits only if the edit right from sAccess enabled BEdt at load.
        If BEdt.Enabled Then
            Call EditMe()
        End If
    End Sub

    Private Sub FindGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindGrid.DoubleClick
    End Sub

    ''' <summary>
    ''' Walks FindGrid's columns and rows and returns one HTML page holding a header line, the
    ''' company and report titles, a bordered table and a footer line.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim i, j, k As Integer
        Dim html As StringBuilder
        Dim colName As String
        Dim dscName As String
        Dim drwName As String
        Dim maxname As String
        html = New StringBuilder()

        html.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")

        html.Append("<head>")

        'Specify a tag appropriate to the file.
        html.Append("<title>")
        html.Append("</title>")

        'Now the style sheet information.
        html.Append("<style>")
        html.Append("p.ex1 {")
        html.Append("padding-bottom: 25px;")
        html.Append("}")
        html.Append("</style>")

        html.Append("</head>")

        'Now the body.
        html.Append("<body>")

        'Now add some actual text.
        html.Append("<span style='font-size: x-small;'>Printed On: " + Format(Now(), "dd-MMM-yyyy HH:mm") + " - " + sUserId + "</span>")

        'Add a break for the final element.
        html.Append("<br />")

        'Center the heading.
        html.Append("<center><h5>" + scompnameprint + "</center></h5>")

        html.Append("<center><h5>DEFAULT CONFIGURATION</center></h5>")

        ' Contains does a substring test on these comma lists, so any column name found inside one
        ' of them matches; for example a column named NAME would match through PROPNAME.
        colName = "ROWID,CONFIGID,PROPNAME,PROPTYPE,PROPVALUE,PROPDEFAVALUE,BRANCODE"

        dscName = "PRODDATE,EXPDATE"

        ' Column lists are checked in this order: drwName (right-aligned, value HTML-encoded), maxname
        ' (right-aligned, number format), dscName (left-aligned, first 10 characters), then
        ' everything else (left-aligned, value HTML-encoded).
        drwName = "ROWID,CONFIGID,BRANCODE"
        'Create the paragraph section.

        maxname = "QTY,FREEQTY,RATE,AMOUNT,QTYCONSUMED,FREEQTYCONSUMED"
        html.Append("<p class='ex1'>")

        html.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        html.Append("style='border: solid 1px blue; font-size: x-small;'>")

        html.Append("<tr align='center' valign='top'>")
        For i = 0 To FindGrid.Columns.Count - 1
            ' Only columns whose names are in colName get a header cell, and the row loop below
            ' applies the same test, so header and data cells stay aligned.
            If colName.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                html.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                html.Append(FindGrid.Columns(i).HeaderText)
                html.Append("</td>")
            End If
        Next
        html.Append("</tr>")
        For j = 0 To FindGrid.Rows.Count - 1
            html.Append("<tr align='left' valign='top'>")
            For k = 0 To FindGrid.Columns.Count - 1
                If colName.Contains(FindGrid.Columns(k).Name.ToUpper) Then
                    If drwName.Contains(FindGrid.Columns(k).Name.ToUpper) Then
                        html.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        ' A null or blank cell is written as &nbsp so the cell still renders with
                        ' its border.
                        If IsDBNull(FindGrid.Rows(j).Cells(k).Value) Then
                            html.Append("&nbsp")
                        Else
                            If Len(Trim(FindGrid.Rows(j).Cells(k).Value)) <= 0 Then
                                html.Append("&nbsp")
                            Else
                                html.Append(System.Net.WebUtility.HtmlEncode(FindGrid.Rows(j).Cells(k).Value))
                            End If
                        End If
                        html.Append("</td>")
                    ElseIf maxname.Contains(FindGrid.Columns(k).Name.ToUpper) Then
                        html.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(FindGrid.Rows(j).Cells(k).Value) Then
                            html.Append("&nbsp")
                        Else
                            If Len(Trim(FindGrid.Rows(j).Cells(k).Value)) <= 0 Then
                                html.Append("&nbsp")
                            Else
                                ' Val turns the text into a number and the format adds grouping
                                ' and two decimals; for example 1234.5 prints as "1,234.50" and 5
                                ' prints as "05.00".
                                html.Append(Format(Val(FindGrid.Rows(j).Cells(k).Value), "#,#00.00"))
                            End If
                        End If
                        html.Append("</td>")
                    ElseIf dscName.Contains(FindGrid.Columns(k).Name.ToUpper) Then
                        html.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(FindGrid.Rows(j).Cells(k).Value) Then
                            html.Append("&nbsp")
                        Else
                            If Len(Trim(FindGrid.Rows(j).Cells(k).Value)) <= 0 Then
                                html.Append("&nbsp")
                            Else
                                ' Keeps only the first 10 characters, which cuts any trailing time
                                ' from a date-and-time string, and then HTML-encodes the result.
                                html.Append(System.Net.WebUtility.HtmlEncode(Strings.Left(FindGrid.Rows(j).Cells(k).Value, 10)))
                            End If
                        End If
                        html.Append("</td>")
                    Else
                        html.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(FindGrid.Rows(j).Cells(k).Value) Then
                            html.Append("&nbsp")
                        Else
                            If Len(Trim(FindGrid.Rows(j).Cells(k).Value)) <= 0 Then
                                html.Append("&nbsp")
                            Else
                                html.Append(System.Net.WebUtility.HtmlEncode(FindGrid.Rows(j).Cells(k).Value))
                            End If
                        End If
                        html.Append("</td>")
                    End If
                End If
            Next k

            html.Append("</tr>")
        Next j
        html.Append("</table>")
        html.Append("<br />")


        ' Repeats the print stamp below the table, so it shows at both ends of the report.
        html.Append("<span style='font-size: x-small;'>Printed On: " + Format(Now(), "dd-MMM-yyyy HH:mm") + " - " + sUserId + "</span>")

        'Close the paragraph section.
        html.Append("</p>")

        'Now close the open tags (body and html).
        html.Append("</body>")
        html.Append("</html>")

        ConvertToHtmlFile = html.ToString
    End Function

    Private Sub FindString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindString.TextChanged
        Call Find_Now()
    End Sub

    Private Sub BEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BEdt.Click
        Call EditMe()
    End Sub

    ''' <summary>
    ''' The local mconfigid hides the form field of the same name. The id is read from the current
    ''' row's configid cell, and a null, zero or negative value opens no dialog.
    ''' </summary>
    Private Sub EditMe()
        Dim mconfigid As Double
        Dim obj As ADConfigUpd
        If FindGrid.Rows.Count > 0 Then
            If FindGrid.CurrentRow.Index >= 0 Then
                mconfigid = 0
                If IsDBNull(FindGrid.CurrentRow.Cells("configid").Value) Then
                Else
                    mconfigid = Val(FindGrid.CurrentRow.Cells("configid").Value)
                End If
                If mconfigid > 0 Then
                    ' Publishes the chosen id through sSelectedconfigid before the dialog opens;
                    ' the Find_Now call after the dialog closes moves it into the field and clears
                    ' it.
                    sSelectedconfigid = mconfigid
                    obj = New ADConfigUpd
                    With obj
                        .configid.Text = mconfigid
                        .ShowDialog()
                        .Dispose()
                    End With
                    Call Find_Now()
                End If
            End If
        End If
    End Sub

    Private Sub BDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDel.Click
        If FindGrid.Rows.Count > 0 Then
            If FindGrid.CurrentRow.Index >= 0 Then
                Dim mconfigid As Double = 0
                Dim mresp As Object
                If IsDBNull(FindGrid.CurrentRow.Cells("configid").Value) Then
                Else
                    mconfigid = Val(FindGrid.CurrentRow.Cells("configid").Value)
                End If
                If mconfigid > 0 Then
                    sSelectedconfigid = mconfigid
                    ' Asks for confirmation first; any answer other than Yes leaves the row
                    ' untouched.
                    mresp = MsgBox("Are You Sure, Delete this Entry?", MsgBoxStyle.YesNo, "Question")
                    If mresp = vbYes Then
                        misErrors = VariantType.Empty
                        mErrMessage = ""
                        ' A soft delete: the row stays in the table with iscancel set to 1, which
                        ' Find_Now's filter then hides.
                        mQuery = "Update adconfig set iscancel=1 Where configid=" + mconfigid.ToString + " "
                        mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                        ' exec_sql returns a message string, and any non-blank text counts as
                        ' failure; the text goes to txtMessage and a message box, and the method
                        ' returns without refreshing the grid.
                        If Len(Trim(mErrMessage)) > 0 Then
                            misErrors = misErrors + 1
                            txtMessage.Text = mErrMessage
                            MsgBox("Cancellation Failed ...... " + Trim(mQuery + " - " + mErrMessage))
                            Exit Sub
                        End If
                        MsgBox("Entry Cancelled Seccessfully!")
                        ' Requeries so the cancelled row disappears from the list.
                        Call Find_Now()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub locadesc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Refreshes the list on every text change, the same as the search box.
    ''' </summary>
    Private Sub locadesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Find_Now()
    End Sub

End Class
