Imports System.IO
Imports ADCONFIG

''' <summary>
''' Stands in for the menu program that loads ADCONFIG: it hands over the session values and opens
''' the Default Configuration list. Usage: ADCONFIG.Example.exe "connection string" [access flags]
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        dsnCompType = "MYSQL"
        dsnCompStr = args(0)
        sAccess = If(args.Length > 1, args(1), "1111")
        sComponentPath = Path.GetDirectoryName(GetType(ADConfig).Assembly.Location)
        sMenudesc = "Default Configuration"
        sCompName = "Sample Company"
        scompnameprint = "SAMPLE COMPANY"
        sUserId = "admin"
        sDtFormatMMM = "dd-MMM-yyyy"
        Application.EnableVisualStyles()
        Application.Run(New ADConfig)
    End Sub
End Module
