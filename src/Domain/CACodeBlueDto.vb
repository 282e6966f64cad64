Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' A code blue call of a patient visit: who called, when and why
    ''' </summary>
    Public Class CACodeBlueDto
        Public Property CBC_SLNO As String
        Public Property PT_NO As String
        Public Property VSC_SLNO As String
        Public Property DO_CODE As String
        Public Property CBC_CALLEDPERSON As String
        Public Property CBD_CALLEDDATE As Date
        Public Property CBC_CALLEDREASON As String
        Public Property UserCode As String
        Public Property MultiHospitalCode As String
        Public Property IsEdited As Boolean
        Public Property IsRemoved As Boolean
        Public Property IsSaved As Boolean
    End Class

End Namespace
