Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL
        ''' <summary>
        ''' A patient number typed short (digits only) comes back in the hospital's full form: its patient-number
        ''' prefix and the digits zero-padded to its width. Any other number comes back unchanged.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal ptno As String) As String
            If Not Regex.IsMatch(ptno, "^[0-9]+$") Then Return ptno
            Dim settings As DataRow = DataAccess.GetDataTable("SELECT hoc_ptprefix, hon_ptwidth FROM hospital_settings").Rows(0)
            Return settings("hoc_ptprefix") & ptno.PadLeft(settings("hon_ptwidth"), "0"c)
        End Function
    End Class
End Namespace
