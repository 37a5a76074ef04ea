Namespace Cylaza.Sysatro.CAS.Domain
    Public Class MedicationDetails
        Public Property itcode As String
        Public Property meddesc As String
        ''' <summary>
        ''' medmark is stored as med_taken, the mark that GetMedicineTaken reads back.
        ''' </summary>
        Public Property medmark As String
    End Class
End Namespace
