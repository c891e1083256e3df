Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One quotation line as the selection page saves it: the quotation and item it belongs to,
    ''' whether it is kept or rejected at this level, its remarks and its selection type.
    ''' </summary>
    Public Class SelectionProcessLevelsDTO
        Public Property QucSlNo As Integer
        Public Property ItcSlNo As Integer
        Public Property QucActive As String
        Public Property QucRejucted As String
        Public Property QucRemarks As String
        Public Property QucItemseltype As String
    End Class

End Namespace
