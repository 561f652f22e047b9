Namespace Cylaza.Mediware.CAS.Domain
    Public Class StoreQuotationDTO
        Public Property MhCode As String
        Public Property Quodate As Date
        Public Property QuoExpiryDate As Date
        Public Property QuoRepDesc As String
        ''' <summary>
        ''' Empty for a new quotation; SaveQuotation fills it from the sequence.
        ''' </summary>
        Public Property QuoSlNo As String
        Public Property QuoType As String
        Public Property StCode As String
        Public Property SuCode As String
        Public Property UserCode As String
        Public Property EditReason As String
        ''' <summary>
        ''' Set only when a new quotation is saved, from the store's counter value before its
        ''' increment.
        ''' </summary>
        Public Property QuNo As String
        Public Property TotalAmount As Decimal
        ''' <summary>
        ''' Starts as an empty list, so a DTO built without lines saves a header only.
        ''' </summary>
        Public Property DtoDetl As New List(Of StoreQuotationDetlDTO)
    End Class

    Public Class StoreQuotationDetlDTO
        ''' <summary>
        ''' Saved marks a line that is already stored. Combined with Removed it leads to a delete;
        ''' without Removed it leads to an update.
        ''' </summary>
        Public Property Saved As Boolean
        Public Property Removed As Boolean
        Public Property StrItemCode As String
        ''' <summary>
        ''' Holds the item code the line is stored under and is used to find the stored row.
        ''' StrItemCode is the code to write.
        ''' </summary>
        Public Property PreItemCode As String
        Public Property NumQuantity As Decimal
        Public Property NumFreeQuantity As Decimal
        Public Property NumRate As Decimal
        Public Property NumDiscAmount As Decimal
        Public Property NumDiscpercent As Decimal
        ''' <summary>
        ''' An empty or null code is stored as NULL.
        ''' </summary>
        Public Property StrTaxCode As String
        Public Property CharTaxOnMRP As String
        Public Property NumTaxAmount As Decimal
        Public Property NumMrp As Decimal
        Public Property NumNetAmount As Decimal
        Public Property qtyType As String
        Public Property freeType As String
    End Class
End Namespace
