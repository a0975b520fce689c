Imports System.Reflection

''' <summary>
''' What the tests share: the session values the menu program hands in, known rows in adconfig,
''' and answering the modal dialogs that a click opens.
''' </summary>
Public MustInherit Class FormTestBase
    Private dialogTimer As Timer
    Private handled As List(Of Form)

    <SetUp> Public Sub SetSessionAndRows()
        dsnCompType = "MYSQL"
        dsnCompStr = Environment.GetEnvironmentVariable("ADCONFIG_DSN")
        sComponentPath = IO.Path.GetDirectoryName(GetType(ADConfig).Assembly.Location)
        sMenudesc = "Default Configuration"
        sCompName = "Test Company"
        scompnameprint = "TEST COMPANY PRINT"
        sUserId = "tester"
        sAccess = "1111"
        sDtFormatMMM = "dd-MMM-yyyy"
        Sql("truncate table adconfig")
        Sql("insert into adconfig(ConfigId,PropName,PropType,PropValue,PropDefaValue,iscancel) values " &
            "(2,'CURRENCY','CHARACTER','PHP','PHP',0),(1,'DECIMALS','NUMERIC','2','2',0),(3,'OLDRATE','NUMERIC','5','5',1)")
    End Sub

    <TearDown> Public Sub CloseForms()
        If dialogTimer IsNot Nothing Then dialogTimer.Dispose()
        dialogTimer = Nothing
        For Each f As Form In OpenForms()
            f.Close()
        Next
    End Sub

    Protected Shared Sub Sql(ByVal statement As String)
        Assert.AreEqual("", exec_sql(dsnCompType, dsnCompStr, statement), statement)
    End Sub

    Protected Shared Function Rows(ByVal query As String) As DataTable
        Return getdata(dsnCompType, dsnCompStr, query)
    End Function

    Protected Shared Function OpenForms() As List(Of Form)
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        Return forms
    End Function

    ''' <summary>The list form as the menu program opens it.</summary>
    Protected Shared Function OpenList() As ADConfig
        Dim list As New ADConfig
        list.Show()
        Application.DoEvents()
        Return list
    End Function

    Protected Shared Function ListedIds(ByVal list As ADConfig) As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each row As DataRowView In CType(list.FindGrid.DataSource, DataView)
            ids.Add(row("ConfigId"))
        Next
        Return ids
    End Function

    ''' <summary>
    ''' From now on, each modal dialog that opens is handed to handle once, after it shows. The
    ''' handler runs from the dialog's own message loop, so it may open further dialogs.
    ''' </summary>
    Protected Sub OnDialogs(ByVal handle As Action(Of Form))
        handled = OpenForms()
        dialogTimer = New Timer With {.Interval = 200}
        AddHandler dialogTimer.Tick,
            Sub()
                Dim forms As List(Of Form) = OpenForms()
                Dim newest As Form = forms(forms.Count - 1)
                If Not handled.Contains(newest) Then
                    handled.Add(newest)
                    newest.BeginInvoke(handle, newest)
                End If
            End Sub
        dialogTimer.Start()
    End Sub

    ''' <summary>The text of a message box; Mono keeps it in a field of its message box form.</summary>
    Protected Shared Function MessageText(ByVal box As Form) As String
        Return box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

    Protected Shared Sub Answer(ByVal box As Form, ByVal buttonText As String)
        For Each c As Control In box.Controls
            If TypeOf c Is Button AndAlso c.Text = buttonText Then CType(c, Button).PerformClick()
        Next
    End Sub
End Class
