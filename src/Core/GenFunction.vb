Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        ' Registers the script with the page's ScriptManager, so it runs after full and partial
        ' postbacks alike; the script itself is the key, so each distinct script runs once, and
        ' its closing semicolon lets it share one script block with the others. The flag is
        ' passed as False by every caller and changes nothing.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal blnFlag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script & ";", True)
        End Sub
    End Class
End Namespace
