Namespace Cylaza.Sysatro.CAS.Domain
    Public Class TreatmentDetails
        ''' <summary>
        ''' TrSlno becomes tr_slno, the order GetTreatmentDetails lists rows in.
        ''' </summary>
        Public Property TrSlno As Integer
        Public Property Trdate As Date
        Public Property TrFluence As Integer
        Public Property Pulse As Integer
        Public Property Trcode As Integer
        ''' <summary>
        ''' teSideEffect holds the side-effect code, stored as se_code.
        ''' </summary>
        Public Property teSideEffect As Integer
        Public Property Remarks As String
    End Class
End Namespace
