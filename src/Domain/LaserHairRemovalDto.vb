Namespace Cylaza.Sysatro.CAS.Domain
    ' One visit's Laser Hair Removal form, with its medicine marks and treatment rows.
    Public Class LaserHairRemovalDto
        Public Property ipopstatus As String
        Public Property pregnancy As String
        Public Property BleedingAbnormality As String
        Public Property psoriasis As String
        Public Property diabetes As String
        ''' <summary>
        ''' ptno, docode, visitno and mhcode together pick the visit; SaveLaserHairRemoval stores
        ''' mhcode as the hospital code ho_code.
        ''' </summary>
        Public Property ptno As String
        Public Property docode As String
        Public Property visitno As String
        Public Property mhcode As String
        Public Property visitdate As Date
        Public Property EarlierSession As String
        Public Property LastSession As String
        Public Property HerpesSimplex As String
        Public Property Epilepsy As String
        Public Property KeloidalTendency As String
        Public Property usercode As String
        ''' <summary>
        ''' Both lists start empty rather than Nothing, so a save with no medicines or treatments
        ''' loops over nothing instead of failing.
        ''' </summary>
        Public Property ListMedication As New List(Of MedicationDetails)
        Public Property ListTreatment As New List(Of TreatmentDetails)
    End Class
End Namespace
