Imports System.Globalization
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction

        ''' <summary>
        ''' Registers a script block on the page, wrapped in a document-ready handler when
        ''' addScriptTag is set, as the page's own RunScript does.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                script = "$(document).ready(function() {   " + script + "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), script, True)
        End Sub

        ''' <summary>
        ''' Parses text in exactly the given format with the invariant culture. Returns False, and
        ''' leaves the date as it was, when the text does not fit.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Dim parsed As Date
            If Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
                Return True
            End If
            Return False
        End Function

    End Class

End Namespace
