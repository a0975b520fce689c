''' <summary>
''' Modal viewer for the HTML report that ADConfig builds; the caller sets WebBrowser1.DocumentText.
''' </summary>
Public Class ShowHTMLRpt

End Class
