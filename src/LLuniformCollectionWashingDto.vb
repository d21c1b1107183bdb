Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Header of a uniform collection/return for washing document.</summary>
    Public Class LLuniformCollectionWashingDtoMain
        Public Property SerialNo As Integer
        Public Property ReferenceNo As Integer
        Public Property ReferenceDate As DateTime
        Public Property Remarks As String
        Public Property User As String
        Public Property MhCode As String
        Public Property ItemList As List(Of LLuniformCollectionWashingDtoDTL)
    End Class

    ''' <summary>One row of the document: an employee's uniforms of one item received and returned.</summary>
    Public Class LLuniformCollectionWashingDtoDTL
        Public Property serialNo As Integer
        Public Property ListingNo As Integer
        Public Property Department As String
        Public Property Employee As String
        Public Property Item As String
        Public Property Received_QTY As Decimal
        Public Property Returned_QTY As Decimal
        Public Property MhCode As String
    End Class

End Namespace
