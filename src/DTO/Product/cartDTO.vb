Namespace DTO.Product
''' <summary>
''' Holds one row of values and computes nothing. Several numbers exist both as Double and as
''' String, and the class never keeps the two forms in step; callers must set each form they later
''' read.
''' </summary>
Public Class cartDTO

    Private t_itemCategory As Integer
    Private t_product As String
    Private t_line1 As String
    Private t_line2 As String
    ''' <summary>
    ''' t_sellingPriceString, t_qtyString and t_totalString are text counterparts of t_sellingPrice,
    ''' t_qty and t_total. Setting t_qty to 2 leaves t_qtyString at whatever text was last stored.
    ''' </summary>
    Private t_sellingPriceString As String
    Private t_qtyString As String
    Private t_totalString As String
    ''' <summary>
    ''' t_tax is a String here, but the field with the same name in orderItemsFastDTO is an Integer.
    ''' </summary>
    Private t_tax As String
    ''' <summary>
    ''' Defaults to 0, which is also a valid first position, so an index that was never set cannot
    ''' be told apart from the first row.
    ''' </summary>
    Private t_index As Integer
    ''' <summary>
    ''' t_category is text and t_itemCategory is an Integer; they are separate fields, and neither
    ''' is looked up from the other.
    ''' </summary>
    Private t_category As String
    ''' <summary>
    ''' Defaults to 0 until set; nothing checks that it refers to an existing product.
    ''' </summary>
    Private t_productID As Integer
    Private t_sellingPrice As Double
    ''' <summary>
    ''' Double, so fractional quantities such as 1.5 are kept.
    ''' </summary>
    Private t_qty As Double
    ''' <summary>
    ''' Nothing computes t_total from price and quantity: after setting t_sellingPrice to 4.5 and
    ''' t_qty to 2, t_total stays 0 until it is set to 9 explicitly.
    ''' </summary>
    Private t_total As Double
    ''' <summary>
    ''' A String, so barcodes keep leading zeros: "0012" stays four characters, where an Integer
    ''' would hold 12.
    ''' </summary>
    Private t_barcode As String
    Private t_picture As String
    ''' <summary>
    ''' Integer rather than Boolean, so any value is accepted. Code that treats it as a flag has to
    ''' agree on which value means set.
    ''' </summary>
    Private t_ignoreStock As Integer
    ''' <summary>
    ''' Independent of t_itemCategory; neither overrides the other inside this class.
    ''' </summary>
    Private t_itemCategoryOver As Integer
    ''' <summary>
    ''' P1 to P20 are twenty separate Integer fields, each with its own property, and nothing
    ''' indexes them. Reading them all needs twenty named accesses, and adding another needs a new
    ''' field and property.
    ''' </summary>
    Private P1 As Integer
    Private P2 As Integer
    Private P3 As Integer
    Private P4 As Integer
    Private P5 As Integer
    Private P6 As Integer
    Private P7 As Integer
    Private P8 As Integer
    Private P9 As Integer
    Private P10 As Integer
    Private P11 As Integer
    Private P12 As Integer
    Private P13 As Integer
    Private P14 As Integer
    Private P15 As Integer
    Private P16 As Integer
    Private P17 As Integer
    Private P18 As Integer
    Private P19 As Integer
    Private P20 As Integer
    ''' <summary>
    ''' The three pizza Strings are Nothing until set and are stored as given, with no check against
    ''' any list of sizes or bases.
    ''' </summary>
    Private t_pizza_size As String
    Private t_pizza_Base As String
    Private t_pizza_notes As String
    Private t_spare1 As String
    Private t_spare2 As String
    ''' <summary>
    ''' Nothing until set, so reading .Length on a fresh instance throws NullReferenceException.
    ''' </summary>
    Private BarcodeByte As Byte()
    ''' <summary>
    ''' The three lists are Nothing until a list is assigned. Calling Add through
    ''' t_pizza_toppingsProperty on a fresh instance throws NullReferenceException, so assign New
    ''' List(Of String) first.
    ''' </summary>
    Private t_pizza_toppings As List(Of String)
    Private t_pizza_additional_toppings As List(Of String)
    Private t_pizza_condiments As List(Of String)

    ' t_spare columns: the grid addresses columns up to 42.
    Public Property t_itemCategoryProperty() As Integer
        Get
            Return t_itemCategory
        End Get
        Set(ByVal Value As Integer)
            t_itemCategory = Value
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

    Public Property t_sellingPriceStringProperty() As String
        Get
            Return t_sellingPriceString
        End Get
        Set(ByVal Value As String)
            t_sellingPriceString = Value
        End Set
    End Property

    Public Property t_qtyStringProperty() As String
        Get
            Return t_qtyString
        End Get
        Set(ByVal Value As String)
            t_qtyString = Value
        End Set
    End Property

    Public Property t_totalStringProperty() As String
        Get
            Return t_totalString
        End Get
        Set(ByVal Value As String)
            t_totalString = Value
        End Set
    End Property

    Public Property t_taxProperty() As String
        Get
            Return t_tax
        End Get
        Set(ByVal Value As String)
            t_tax = Value
        End Set
    End Property

    Public Property t_indexProperty() As Integer
        Get
            Return t_index
        End Get
        Set(ByVal Value As Integer)
            t_index = Value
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

    Public Property t_productIDProperty() As Integer
        Get
            Return t_productID
        End Get
        Set(ByVal Value As Integer)
            t_productID = Value
        End Set
    End Property

    Public Property t_sellingPriceProperty() As Double
        Get
            Return t_sellingPrice
        End Get
        Set(ByVal Value As Double)
            ' No check is made here: negative prices and NaN are stored as given.
            t_sellingPrice = Value
        End Set
    End Property

    Public Property t_qtyProperty() As Double
        Get
            Return t_qty
        End Get
        Set(ByVal Value As Double)
            ' Accepts 0 and negative quantities; t_total and t_qtyString are left unchanged.
            t_qty = Value
        End Set
    End Property

    Public Property t_totalProperty() As Double
        Get
            Return t_total
        End Get
        Set(ByVal Value As Double)
            t_total = Value
        End Set
    End Property

    Public Property t_barcodeProperty() As String
        Get
            Return t_barcode
        End Get
        Set(ByVal Value As String)
            t_barcode = Value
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

    Public Property t_ignoreStockProperty() As Integer
        Get
            Return t_ignoreStock
        End Get
        Set(ByVal Value As Integer)
            t_ignoreStock = Value
        End Set
    End Property

    Public Property t_itemCategoryOverProperty() As Integer
        Get
            Return t_itemCategoryOver
        End Get
        Set(ByVal Value As Integer)
            t_itemCategoryOver = Value
        End Set
    End Property

    Public Property P1_Property() As Integer
        Get
            Return P1
        End Get
        Set(ByVal Value As Integer)
            P1 = Value
        End Set
    End Property

    Public Property P2_Property() As Integer
        Get
            Return P2
        End Get
        Set(ByVal Value As Integer)
            P2 = Value
        End Set
    End Property

    Public Property P3_Property() As Integer
        Get
            Return P3
        End Get
        Set(ByVal Value As Integer)
            P3 = Value
        End Set
    End Property

    Public Property P4_Property() As Integer
        Get
            Return P4
        End Get
        Set(ByVal Value As Integer)
            P4 = Value
        End Set
    End Property

    Public Property P5_Property() As Integer
        Get
            Return P5
        End Get
        Set(ByVal Value As Integer)
            P5 = Value
        End Set
    End Property

    Public Property P6_Property() As Integer
        Get
            Return P6
        End Get
        Set(ByVal Value As Integer)
            P6 = Value
        End Set
    End Property

    Public Property P7_Property() As Integer
        Get
            Return P7
        End Get
        Set(ByVal Value As Integer)
            P7 = Value
        End Set
    End Property

    Public Property P8_Property() As Integer
        Get
            Return P8
        End Get
        Set(ByVal Value As Integer)
            P8 = Value
        End Set
    End Property

    Public Property P9_Property() As Integer
        Get
            Return P9
        End Get
        Set(ByVal Value As Integer)
            P9 = Value
        End Set
    End Property

    Public Property P10_Property() As Integer
        Get
            Return P10
        End Get
        Set(ByVal Value As Integer)
            P10 = Value
        End Set
    End Property

    Public Property P11_Property() As Integer
        Get
            Return P11
        End Get
        Set(ByVal Value As Integer)
            P11 = Value
        End Set
    End Property

    Public Property P12_Property() As Integer
        Get
            Return P12
        End Get
        Set(ByVal Value As Integer)
            P12 = Value
        End Set
    End Property

    Public Property P13_Property() As Integer
        Get
            Return P13
        End Get
        Set(ByVal Value As Integer)
            P13 = Value
        End Set
    End Property

    Public Property P14_Property() As Integer
        Get
            Return P14
        End Get
        Set(ByVal Value As Integer)
            P14 = Value
        End Set
    End Property

    Public Property P15_Property() As Integer
        Get
            Return P15
        End Get
        Set(ByVal Value As Integer)
            P15 = Value
        End Set
    End Property

    Public Property P16_Property() As Integer
        Get
            Return P16
        End Get
        Set(ByVal Value As Integer)
            P16 = Value
        End Set
    End Property

    Public Property P17_Property() As Integer
        Get
            Return P17
        End Get
        Set(ByVal Value As Integer)
            P17 = Value
        End Set
    End Property

    Public Property P18_Property() As Integer
        Get
            Return P18
        End Get
        Set(ByVal Value As Integer)
            P18 = Value
        End Set
    End Property

    Public Property P19_Property() As Integer
        Get
            Return P19
        End Get
        Set(ByVal Value As Integer)
            P19 = Value
        End Set
    End Property

    Public Property P20_Property() As Integer
        Get
            Return P20
        End Get
        Set(ByVal Value As Integer)
            P20 = Value
        End Set
    End Property

    Public Property t_pizza_sizeProperty() As String
        Get
            Return t_pizza_size
        End Get
        Set(ByVal Value As String)
            t_pizza_size = Value
        End Set
    End Property

    Public Property t_pizza_BaseProperty() As String
        Get
            Return t_pizza_Base
        End Get
        Set(ByVal Value As String)
            t_pizza_Base = Value
        End Set
    End Property

    Public Property t_pizza_notesProperty() As String
        Get
            Return t_pizza_notes
        End Get
        Set(ByVal Value As String)
            t_pizza_notes = Value
        End Set
    End Property

    Public Property t_spare1Property() As String
        Get
            Return t_spare1
        End Get
        Set(ByVal Value As String)
            t_spare1 = Value
        End Set
    End Property

    Public Property t_spare2Property() As String
        Get
            Return t_spare2
        End Get
        Set(ByVal Value As String)
            t_spare2 = Value
        End Set
    End Property

    Public Property BarcodeByteProperty() As Byte()
        Get
            ' Returns the stored array itself, so writing elements through the result changes the
            ' bytes this object holds.
            Return BarcodeByte
        End Get
        Set(ByVal Value As Byte())
            ' Keeps the caller's array reference rather than a copy, so later changes to that
            ' array show up here.
            BarcodeByte = Value
        End Set
    End Property

    Public Property t_pizza_toppingsProperty() As List(Of String)
        Get
            ' Returns the stored list itself; Add or Remove on the result changes this cart line.
            Return t_pizza_toppings
        End Get
        Set(ByVal Value As List(Of String))
            ' Stores the reference passed in. Two instances given the same list share it, and a
            ' change made through one shows in the other.
            t_pizza_toppings = Value
        End Set
    End Property

    Public Property t_pizza_additional_toppingsProperty() As List(Of String)
        Get
            Return t_pizza_additional_toppings
        End Get
        Set(ByVal Value As List(Of String))
            ' The same sharing applies: the list is kept by reference, not copied.
            t_pizza_additional_toppings = Value
        End Set
    End Property

    Public Property t_pizza_condimentsProperty() As List(Of String)
        Get
            Return t_pizza_condiments
        End Get
        Set(ByVal Value As List(Of String))
            ' Stored by reference like the other two lists; assigning Nothing clears it, and a
            ' later Add through the getter then throws.
            t_pizza_condiments = Value
        End Set
    End Property

End Class
End Namespace
