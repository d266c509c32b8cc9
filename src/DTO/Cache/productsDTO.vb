' Holds one cached product row: names and display lines, a barcode in both text and byte form,
' stock values, three tax groups with suffixes _c, _s and _h (each a tax Integer plus ex- and
' inc-tax Doubles, with an extra t_IncTax_hh), three t_sentToPrinter Integers and assorted Integer
' flags. Most values sit in public fields, while sellingPriceString, barcodeByte and t_index are
' private and reachable only through their properties. Each property reads or writes its field
' directly, so field and property access share state and nothing recalculates related values. The
' set of properties also fixes how many columns a grid built from this type gets, as noted at
' barcodeByteColumnProperty.
Namespace DTO.Cache
Public Class productsDTO

    ''' <summary>
    ''' Every public field below can be written directly, bypassing its property; both routes reach
    ''' the same storage, and Integer and Double fields start at 0 while String fields start at
    ''' Nothing.
    ''' </summary>
    Public t_productID As Integer
    Public t_product As String
    Public t_barcode As String
    Public t_line1 As String
    Public t_line2 As String
    Public t_category As String
    Public t_location As String
    Public t_stock As Integer
    Public t_notify As Integer
    ''' <summary>
    ''' Tax, ex-tax and inc-tax values are independent: setting t_ExTax_c to 10.0 leaves t_IncTax_c
    ''' at whatever it held, so whoever fills the row must set each one, and the _s and _h groups
    ''' behave the same way.
    ''' </summary>
    Public t_Tax_c As Integer
    ''' <summary>
    ''' Prices are Double, so amounts such as 0.1 are binary approximations; round to the needed
    ''' decimals before showing, comparing or totalling them.
    ''' </summary>
    Public t_ExTax_c As Double
    Public t_IncTax_c As Double
    Public t_Tax_s As Integer
    Public t_ExTax_s As Double
    Public t_IncTax_s As Double
    Public t_picture As String
    Public t_ignoreStock As Integer
    Public t_show As Integer
    Public t_sentToPrinter As Integer
    Public t_sentToPrinterBar As Integer
    Public t_sentToPrinterPizza As Integer
    ''' <summary>
    ''' Private, like barcodeByte and t_index below, so these three are reachable only through their
    ''' properties; sellingPriceString is never built from the Double prices in this class.
    ''' </summary>
    Private sellingPriceString As String
    ''' <summary>
    ''' The setter stores a reference to the caller's array without copying it, so later edits to
    ''' that array show through this object.
    ''' </summary>
    Private barcodeByte As Byte()
    Private t_index As Integer
    ''' <summary>
    ''' Any Integer, zero included, is stored as given with no check against any other object.
    ''' </summary>
    Public t_popupID As Integer
    Public doNotDiscount As Integer
    ''' <summary>
    ''' chkA to chkE, isPizza and doNotDiscount are plain Integers; the class gives no meaning to
    ''' their values and accepts any number, not only 0 and 1.
    ''' </summary>
    Public chkA As Integer
    Public chkB As Integer
    Public chkC As Integer
    Public chkD As Integer
    Public chkE As Integer
    Public isPizza As Integer
    Public t_half As String
    Public t_scale As Integer
    Public t_itemCategory As Integer
    Public t_product_long As String
    Public t_Tax_h As Integer
    Public t_ExTax_h As Double
    Public t_IncTax_h As Double
    ''' <summary>
    ''' t_IncTax_hh sits beside t_IncTax_h with no link between them, and each keeps only what is
    ''' assigned to it.
    ''' </summary>
    Public t_IncTax_hh As Double

    Public Sub New()

    End Sub
    Public Sub New(ByVal t_sentToPrinterPizza As Integer, ByVal t_sentToPrinterBar As Integer, ByVal t_sentToPrinter As Integer, ByVal t_index As Integer, ByVal barcodeByte As Byte(), ByVal sellingPriceString As String, ByVal t_show As Integer, ByVal t_productID As Integer, ByVal t_product As String, ByVal t_barcode As String, ByVal t_line1 As String, ByVal t_line2 As String, ByVal t_category As String, ByVal t_location As String, ByVal t_stock As Integer, ByVal t_notify As Integer, ByVal t_Tax_c As Integer, ByVal t_ExTax_c As Double, ByVal t_IncTax_c As Double, ByVal t_Tax_s As Integer, ByVal t_ExTax_s As Double, ByVal t_IncTax_s As Double, ByVal t_picture As String, ByVal t_ignoreStock As Integer)

    End Sub

    ''' <summary>
    ''' Each ...Property below only reads or writes its field and raises no change event, so a grid
    ''' already bound to a list of these objects will not redraw a changed value until its binding
    ''' is refreshed.
    ''' </summary>
    Public Property t_productIDProperty() As Integer
        Get
            Return t_productID
        End Get
        Set(ByVal Value As Integer)
            t_productID = Value
        End Set
    End Property

    Public Property t_productProperty() As String
        Get
            Return t_product
        End Get
        Set(ByVal Value As String)
            t_product = Value
        End Set
    End Property
    Public Property t_categoryProperty() As String
        Get
            Return t_category
        End Get
        Set(ByVal Value As String)
            t_category = Value
        End Set
    End Property

    ''' <summary>
    ''' The only route to the private selling-price text; it is stored as given and is neither
    ''' parsed into nor derived from the Double price fields.
    ''' </summary>
    Public Property SellingPriceStringProperty() As String
        Get
            Return sellingPriceString
        End Get
        Set(ByVal Value As String)
            sellingPriceString = Value
        End Set
    End Property

    Public Property t_stockProperty() As Integer
        Get
            Return t_stock
        End Get
        Set(ByVal Value As Integer)
            t_stock = Value
        End Set
    End Property
    ''' <summary>
    ''' The text barcode and barcodeByte are kept apart, so setting one never updates the other.
    ''' </summary>
    Public Property t_barcodeProperty() As String
        Get
            Return t_barcode
        End Get
        Set(ByVal Value As String)
            t_barcode = Value
        End Set
    End Property
    Public Property t_line1Property() As String
        Get
            Return t_line1
        End Get
        Set(ByVal Value As String)
            t_line1 = Value
        End Set
    End Property
    Public Property t_line2Property() As String
        Get
            Return t_line2
        End Get
        Set(ByVal Value As String)
            t_line2 = Value
        End Set
    End Property

    Public Property t_IncTax_sProperty() As Double
        Get
            Return t_IncTax_s
        End Get
        Set(ByVal Value As Double)
            t_IncTax_s = Value
        End Set
    End Property
    Public Property t_ExTax_cProperty() As Double
        Get
            Return t_ExTax_c
        End Get
        Set(ByVal Value As Double)
            t_ExTax_c = Value
        End Set
    End Property
    Public Property t_ExTax_sProperty() As Double
        Get
            Return t_ExTax_s
        End Get
        Set(ByVal Value As Double)
            t_ExTax_s = Value
        End Set
    End Property


    Public Property t_ignoreStockProperty() As Integer
        Get
            Return t_ignoreStock
        End Get
        Set(ByVal Value As Integer)
            t_ignoreStock = Value
        End Set
    End Property
    Public Property t_IncTax_cProperty() As Double
        Get
            Return t_IncTax_c
        End Get
        Set(ByVal Value As Double)
            t_IncTax_c = Value
        End Set
    End Property
    Public Property t_locationProperty() As String
        Get
            Return t_location
        End Get
        Set(ByVal Value As String)
            t_location = Value
        End Set
    End Property
    Public Property t_notifyProperty() As Integer
        Get
            Return t_notify
        End Get
        Set(ByVal Value As Integer)
            t_notify = Value
        End Set
    End Property
    Public Property t_pictureProperty() As String
        Get
            Return t_picture
        End Get
        Set(ByVal Value As String)
            t_picture = Value
        End Set
    End Property
    Public Property t_Tax_cProperty() As Integer
        Get
            Return t_Tax_c
        End Get
        Set(ByVal Value As Integer)
            t_Tax_c = Value
        End Set
    End Property
    Public Property t_Tax_sProperty() As Integer
        Get
            Return t_Tax_s
        End Get
        Set(ByVal Value As Integer)
            t_Tax_s = Value
        End Set
    End Property
    ''' <summary>
    ''' t_show accepts any Integer; this class neither filters rows nor interprets the value.
    ''' </summary>
    Public Property t_showProperty() As Integer
        Get
            Return t_show
        End Get
        Set(ByVal Value As Integer)
            t_show = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored array itself rather than a copy, so a caller that edits the returned
    ''' bytes changes this object's data too.
    ''' </summary>
    Public Property barcodeByteProperty() As Byte()
        Get
            Return barcodeByte
        End Get
        Set(ByVal Value As Byte())
            barcodeByte = Value
        End Set
    End Property
    ''' <summary>
    ''' Mono's grid makes no column for the Byte() property above; this one stands in for it, so
    ''' frmSearch's product grid has the 40 columns it addresses (0 to 39).
    ''' </summary>
    Public ReadOnly Property barcodeByteColumnProperty() As String
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' t_index is private and reachable only here; the class assigns it no value of its own, so it
    ''' stays 0 until set.
    ''' </summary>
    Public Property t_indexProperty() As Integer
        Get
            Return t_index
        End Get
        Set(ByVal Value As Integer)
            t_index = Value
        End Set
    End Property

    ''' <summary>
    ''' The three t_sentToPrinter values are separate Integers, and setting one leaves the other two
    ''' untouched.
    ''' </summary>
    Public Property t_sentToPrinterProperty() As Integer
        Get
            Return t_sentToPrinter
        End Get
        Set(ByVal Value As Integer)
            t_sentToPrinter = Value
        End Set
    End Property

    Public Property T_sentToPrinterBarProperty() As Integer
        Get
            Return t_sentToPrinterBar
        End Get
        Set(ByVal Value As Integer)
            t_sentToPrinterBar = Value
        End Set
    End Property
    Public Property T_sentToPrinterPizzaProperty() As Integer
        Get
            Return t_sentToPrinterPizza
        End Get
        Set(ByVal Value As Integer)
            t_sentToPrinterPizza = Value
        End Set
    End Property
    Public Property t_popupIDProperty() As Integer
        Get
            Return t_popupID
        End Get
        Set(ByVal Value As Integer)
            t_popupID = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; no logic in this class reads doNotDiscount or changes any price because of
    ''' it.
    ''' </summary>
    Public Property doNotDiscountProperty() As Integer
        Get
            Return doNotDiscount
        End Get
        Set(ByVal Value As Integer)
            doNotDiscount = Value
        End Set
    End Property

    Public Property chkAProperty() As Integer
        Get
            Return chkA
        End Get
        Set(ByVal Value As Integer)
            chkA = Value
        End Set
    End Property

    Public Property chkBProperty() As Integer
        Get
            Return chkB
        End Get
        Set(ByVal Value As Integer)
            chkB = Value
        End Set
    End Property

    Public Property chkCProperty() As Integer
        Get
            Return chkC
        End Get
        Set(ByVal Value As Integer)
            chkC = Value
        End Set
    End Property
    Public Property chkDProperty() As Integer
        Get
            Return chkD
        End Get
        Set(ByVal Value As Integer)
            chkD = Value
        End Set
    End Property

    Public Property chkEProperty() As Integer
        Get
            Return chkE
        End Get
        Set(ByVal Value As Integer)
            chkE = Value
        End Set
    End Property

    Public Property isPizzaProperty() As Integer
        Get
            Return isPizza
        End Get
        Set(ByVal Value As Integer)
            isPizza = Value
        End Set
    End Property

    Public Property t_halfProperty() As Double
        Get
            Return t_half
        End Get
        Set(ByVal Value As Double)
            t_half = Value
        End Set
    End Property


    ''' <summary>
    ''' t_scale and t_itemCategory are plain Integers stored without any range check.
    ''' </summary>
    Public Property t_scaleProperty() As Integer
        Get
            Return t_scale
        End Get
        Set(ByVal Value As Integer)
            t_scale = Value
        End Set
    End Property
    Public Property t_itemCategoryProperty() As Integer
        Get
            Return t_itemCategory
        End Get
        Set(ByVal Value As Integer)
            t_itemCategory = Value
        End Set
    End Property
    ''' <summary>
    ''' t_product_long is kept apart from t_product; nothing here fills one from the other or
    ''' shortens the text.
    ''' </summary>
    Public Property t_product_longProperty() As String
        Get
            Return t_product_long
        End Get
        Set(ByVal Value As String)
            t_product_long = Value
        End Set
    End Property
    Public Property t_Tax_hProperty() As Integer
        Get
            Return t_Tax_h
        End Get
        Set(ByVal Value As Integer)
            t_Tax_h = Value
        End Set
    End Property
    Public Property t_IncTax_hProperty() As Double
        Get
            Return t_IncTax_h
        End Get
        Set(ByVal Value As Double)
            t_IncTax_h = Value
        End Set
    End Property
    Public Property t_ExTax_hProperty() As Double
        Get
            Return t_ExTax_h
        End Get
        Set(ByVal Value As Double)
            t_ExTax_h = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the other price setters, this one stores any Double unchanged, including negative
    ''' values.
    ''' </summary>
    Public Property t_IncTax_hhProperty() As Double
        Get
            Return t_IncTax_hh
        End Get
        Set(ByVal Value As Double)
            t_IncTax_hh = Value
        End Set
    End Property
End Class
End Namespace
