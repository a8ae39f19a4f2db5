Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class GenFunction

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ' Reads text written in format, a time of day after it allowed; text it can't read leaves value as it was.
        Public Sub ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String)
            Dim parsed As Date
            If Date.TryParseExact(text.Trim(), {format, format & " HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
            End If
        End Sub

        ' Runs script in the browser on a full load and after an async postback alike: as a startup script, or else as a client script block.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal startup As Boolean)
            If startup Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
            End If
        End Sub
    End Class
End Namespace
