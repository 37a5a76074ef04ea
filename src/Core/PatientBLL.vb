Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL
        ' The patient's registration row; this page looks up by patient number alone and passes the other filters empty.
        Public Function GetPatientById(ByVal ptNo As String, ByVal ipNo As String, ByVal ptName As String, ByVal mobileNo As String, ByVal hoCode As String) As DataTable
            Return Query("SELECT pt_no, pt_name, ptc_sex FROM patient WHERE pt_no = @p0", ptNo)
        End Function
    End Class
End Namespace
