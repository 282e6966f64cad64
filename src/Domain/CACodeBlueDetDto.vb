Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One staff member who attended a code blue call
    ''' </summary>
    Public Class CACodeBlueDetDto
        Public Property CBC_SLNO As String
        ''' <summary>
        ''' The stored cbn_order that update and delete look the row up by. An insert ignores it and
        ''' computes its own.
        ''' </summary>
        Public Property CBN_ORDER As Decimal
        Public Property DP_CODE As String
        Public Property CBC_ATTENDTYPE As String
        Public Property CBC_ATTENDDOCODE As String
        Public Property CBC_ATTENDNRSLNO As String
        Public Property CBC_ATTENDPERSON As String
        Public Property CBD_ATTENDTIME As Date
        Public Property IsEdited As Boolean
        Public Property IsRemoved As Boolean
        ''' <summary>
        ''' When False, a save inserts the row without looking at IsRemoved or IsEdited.
        ''' </summary>
        Public Property IsSaved As Boolean
    End Class

End Namespace
