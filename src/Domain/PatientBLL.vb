Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL

        ' The stored form of a patient number as typed: upper case, and digits alone padded with zeros to PT_NO's ten characters.
        Public Function PatientNumberConvert(ByVal patientNo As String) As String
            patientNo = patientNo.Trim().ToUpper()
            If patientNo <> "" And patientNo.All(AddressOf Char.IsDigit) Then
                Return patientNo.PadLeft(10, "0"c)
            End If
            Return patientNo
        End Function
    End Class
End Namespace
