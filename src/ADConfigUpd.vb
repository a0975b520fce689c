' Shows one adconfig row (a property name, type, value and default value) for adding or editing,
' and saves it back. On load, configid.Text picks the row: a value of zero or less means a new
' entry with every field open, any other value opens an edit where only the value can be changed.
' Saving checks that all four fields are filled. For a new name it then checks for a duplicate and
' inserts it, and in both cases it ends with an update keyed on propname. The form closes only
' when that update succeeds. Enter is turned into Tab on input controls so the user can step
' through the fields.
Imports System.IO

Public Class ADConfigUpd
    Private ActiInit, CurRec As VariantType
    Private AddMode As VariantType   '0=VIEW, 1=ADD, 2=EDIT
    Private misErrors As VariantType
    Private mQuery As String
    Private MaxCode, CurrCode As VariantType
    Private mconfigid As Integer
    Private mFindQuery As String
    Private mFindCond As String
    Private mErrMessage As String
    Private AlowAdd As Boolean          'add new record
    Private AlowEdt As Boolean          'edit record
    Private AlowDel As Boolean          'delete current record
    Private AlowPrnt As Boolean         'print current record
    Private mCurrDate As Date

    ''' <summary>
    ''' Pressing Enter on one of the listed input controls sends a Tab instead, so focus moves to
    ''' the next field. Other controls and other keys go to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key is read from the message's WParam rather than keyData, so modifier keys held
        ' with Enter do not change which case matches.
        Dim KeyCode As Keys = msg.WParam.ToInt32()
        Dim blnWasHandled As Boolean

        Select Case KeyCode
            Case Keys.Enter
                'Send the TAB key before any other input.
                Dim ctlType As String = Me.ActiveControl.GetType().Name.Trim.ToUpper
                ' Both sides are upper-cased, so the mixed-case labels still match the class
                ' names; for example a CheckBox gives "CHECKBOX", which equals "Checkbox".ToUpper.
                Select Case ctlType
                    Case "NumericUpDown".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "RadioButton".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "Checkbox".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    Case "TabControl".ToUpper
                        SendKeys.Send("{tab}")
                        blnWasHandled = True
                    ' blnWasHandled stays False here, so Enter is neither turned into Tab nor
                    ' passed to the base handler.
                    Case "Splitcontainer".ToUpper
                        'do nothing - this may dock or float.
                    Case Else
                        blnWasHandled = MyBase.ProcessCmdKey(msg, keyData)

                End Select

            Case Else
                blnWasHandled = MyBase.ProcessCmdKey(msg, keyData)
        End Select

        Return blnWasHandled
    End Function

    Private Sub ADConfigUpd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim fileversion As String = ""
        ' The version in the title comes from a DLL named after this assembly in sComponentPath;
        ' if that file is missing, the title shows "Ver. " with nothing after it.
        Dim sCompFileName As String = Me.GetType().Assembly.GetName().Name

        sCompFileName = sCompFileName & ".dll"
        If File.Exists(sComponentPath & "\" & sCompFileName) Then
            Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & sCompFileName)

            fileversion = fvi.FileVersion
        End If


        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") " & "Ver. " & fileversion

        AddMode = vbNull
        ' Val gives 0 for empty or non-numeric text, so an empty configid queries configid=0.
        mQuery = "Select * from adconfig where configid=" & Val(configid.Text) & " "
        Dim dtConfig As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)

        If dtConfig.Rows.Count >= 1 Then
            ' The cancel marker shows only when iscancel is present and positive; for example NULL
            ' or 0 hides it, and 1 shows it.
            isCancel.Visible = IIf(IsDBNull(dtConfig.Rows(0)("iscancel")) = True, False, IIf(dtConfig.Rows(0)("iscancel") <= 0, False, True))
            If IsDBNull(dtConfig.Rows(0)("propname")) = True Then
            Else
                propname.Text = Trim(dtConfig.Rows(0)("propname"))
            End If
            If IsDBNull(dtConfig.Rows(0)("proptype")) = True Then
            Else
                proptype.Text = Trim(dtConfig.Rows(0)("proptype"))
            End If
            If IsDBNull(dtConfig.Rows(0)("propvalue")) = True Then
            Else
                propvalue.Text = Trim(dtConfig.Rows(0)("propvalue"))
            End If
            If IsDBNull(dtConfig.Rows(0)("propdefavalue")) = True Then
            Else
                propdefavalue.Text = Trim(dtConfig.Rows(0)("propdefavalue"))
            End If
        End If
        ' A configid of zero or less is add mode, with every field editable. An existing row locks
        ' its name, type and default so that only propvalue can change.
        If Val(configid.Text) <= 0 Then
            propname.ReadOnly = False
            proptype.Enabled = True
            propvalue.ReadOnly = False
            propdefavalue.ReadOnly = False
            propname.BackColor = Color.White
            propvalue.BackColor = Color.White
            propdefavalue.BackColor = Color.White
        Else
            propname.ReadOnly = True
            proptype.Enabled = False
            propvalue.ReadOnly = False
            propdefavalue.ReadOnly = True
            propname.BackColor = Color.Lavender
            propdefavalue.BackColor = Color.Lavender
        End If
    End Sub

    ''' <summary>
    ''' Validates the fields, then saves by insert plus update for a new row, or by update alone for
    ''' an existing one.
    ''' </summary>
    Private Sub cmdSav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        misErrors = vbEmpty

        ' Each check runs only while misErrors is still zero, so at most one warning is shown: the
        ' first empty field in the order name, value, type, default.
        If misErrors <= 0 And Len(Trim(propname.Text)) <= 0 Then
            MsgBox("Invalid Property Name!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(propvalue.Text)) <= 0 Then
            MsgBox("Invalid Property Value!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(proptype.Text)) <= 0 Then
            MsgBox("Invalid Property Type!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(propdefavalue.Text)) <= 0 Then
            MsgBox("Invalid Property Default Value!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors > 0 Then
            Exit Sub
        End If

        txtMessage.Text = ""
        misErrors = Nothing
        mErrMessage = ""


        ' The duplicate-name check runs only when adding; a matching row whose configid is NULL is
        ' not treated as existing.
        If Val(configid.Text) <= 0 Then
            'proceed if adding only - to check if property name already exist.
            mQuery = "select * from adconfig where propname='" & SqlText(Trim(propname.Text)) & "' "
            Dim dtExisting As DataTable = getdataseq(dsnCompType, dsnCompStr, mQuery)
            If dtExisting.Rows.Count <= 0 Then
                'skip - new record
            Else
                If IsDBNull(dtExisting.Rows(0)("configid")) Then
                    'skip - new record.
                Else
                    MsgBox("Invalid Property Name, it already exist, please edit instead of Add New")
                    Exit Sub
                End If
            End If
        End If
        ' Adding inserts the name and iscancel first; the update below fills the other fields,
        ' matched by propname. An edit goes straight to the update.
        If Val(configid.Text) <= 0 Then
            mQuery = "Insert Into adconfig(propname,iscancel) "
            mQuery = mQuery & "Values('" & SqlText(Trim(propname.Text)) & "',"
            mQuery = mQuery & "0)"
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
        End If
        ' When editing, mErrMessage was cleared above, so control goes straight to the update.
        ' When adding, a failed insert shows the query with its error and keeps the form open.
        If Len(Trim(mErrMessage)) > 0 Then
            MsgBox(mQuery & " - " & mErrMessage)
        Else
            ' Every save, add or edit, also resets iscancel to 0.
            mQuery = "Update adconfig Set "
            mQuery = mQuery & "proptype='" & SqlText(Trim(proptype.Text)) & "',"
            mQuery = mQuery & "propvalue='" & SqlText(Trim(propvalue.Text)) & "',"
            mQuery = mQuery & "propdefavalue='" & SqlText(Trim(propdefavalue.Text)) & "',"
            mQuery = mQuery & "iscancel=0 "
            ' Rows are matched by propname, not configid, so every row with this name is updated.
            ' In edit mode the name box is read-only, which keeps it equal to the loaded row's
            ' name.
            mQuery = mQuery & "where propname='" & SqlText(Trim(propname.Text)) & "' "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mQuery & " - " & mErrMessage)
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub cmdExt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

End Class
