Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class AppSettings

        ' Appends text, with the date and time, as a line to the error log: fileName in folder, blanks meaning
        ' ErrorLog.txt in the folder that web.config's ErrorLogFolder names, App_Data when it names none.
        Public Sub SaveTextToFile(ByVal text As String, ByVal ex As Exception, ByVal fileName As String, ByVal folder As String)
            If folder = "" Then folder = ConfigurationManager.AppSettings("ErrorLogFolder")
            If folder = "" Then folder = HostingEnvironment.MapPath("~/App_Data")
            If fileName = "" Then fileName = "ErrorLog.txt"
            If ex IsNot Nothing Then text = text & " " & ex.ToString()
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, fileName), Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & text & Environment.NewLine)
        End Sub
    End Class
End Namespace
