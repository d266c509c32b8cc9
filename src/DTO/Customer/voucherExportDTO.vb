Namespace DTO.Customer
''' <summary>
''' Every property is a String auto-property, so Remaining and Value carry amounts as text.
''' </summary>
Public Class voucherExportDTO

    Public Property Voucher_ID As String
    Public Property Name As String
    Public Property Remaining As String
    Public Property Value As String
    Public Property Date_Processed As String

End Class
End Namespace
