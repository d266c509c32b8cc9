Namespace DTO.Cache
''' <summary>
''' Holds one quick-key record with 24 fixed slots. Each slot is five fields sharing a numeric
''' suffix: productID_N, description_N, picture_N, color_N and t_show_N. The slots are separate
''' fields rather than an array, so code cannot loop over them by index. Reaching slot N means
''' naming its properties directly or using reflection on the "_N" suffix.
''' </summary>
Public Class quickProductDTO

    ''' <summary>
    ''' ID is one field for the whole record, and IDProperty reads and writes this same storage, so
    ''' a value set through either route is seen through the other. Nothing checks it for uniqueness
    ''' or range, and it stays 0 until a caller assigns it.
    ''' </summary>
    Public ID As Integer
    ''' <summary>
    ''' Fields are declared per slot in the order productID, description, picture, color, t_show.
    ''' The properties below list each slot as color, description, picture, productID, t_show. Keep
    ''' each slot's five members together and keep the suffix numbers matching when editing.
    ''' </summary>
    Public productID_1 As Integer
    ''' <summary>
    ''' Writing description_1 directly and then reading description_1Property returns exactly what
    ''' was written. The property adds no copy, cache or trimming, so the public fields and the
    ''' properties are two routes to one value.
    ''' </summary>
    Public description_1 As String
    Public picture_1 As String
    ''' <summary>
    ''' Colours are Strings here. popupSubCategoryDTO stores its colour as an Integer, so values do
    ''' not pass straight between the two.
    ''' </summary>
    Public color_1 As String
    ''' <summary>
    ''' Comparing a t_show value with = 1 and with &lt;&gt; 0 gives different answers for a stored
    ''' 2. Every reader of the t_show fields should therefore use the same test, or a key will show
    ''' in one place and hide in another.
    ''' </summary>
    Public t_show_1 As Integer
    ''' <summary>
    ''' Slot 2 starts here. A slot's number lives only in its names, so the suffix is the only link
    ''' between a key's five fields. Moving a key from slot 2 to slot 3 means assigning all five _3
    ''' fields from the _2 fields; missing one leaves a mix of two keys.
    ''' </summary>
    Public productID_2 As Integer
    Public description_2 As String
    Public picture_2 As String
    Public color_2 As String
    Public t_show_2 As Integer
    ''' <summary>
    ''' Reflection reaches this field with GetType(quickProductDTO).GetField("productID_" &amp; n)
    ''' for n = 3. That lookup is case-sensitive by default, so "ProductID_3" finds nothing even
    ''' though VB source code ignores case.
    ''' </summary>
    Public productID_3 As Integer
    Public description_3 As String
    Public picture_3 As String
    Public color_3 As String
    Public t_show_3 As Integer
    ''' <summary>
    ''' Type.GetFields does not promise declaration order, so code that gathers slots by reflection
    ''' must take N from the text after the last underscore instead of counting positions. For
    ''' "t_show_4" that text is "4", while splitting at the first underscore would give "show_4".
    ''' </summary>
    Public productID_4 As Integer
    Public description_4 As String
    Public picture_4 As String
    Public color_4 As String
    Public t_show_4 As Integer
    ''' <summary>
    ''' A zero-based loop index i maps to suffix i + 1, so index 4 selects the _5 fields. The valid
    ''' indexes run from 0 to 23, and index 24 has no fields to reach.
    ''' </summary>
    Public productID_5 As Integer
    Public description_5 As String
    Public picture_5 As String
    Public color_5 As String
    Public t_show_5 As Integer
    ''' <summary>
    ''' Each slot field is its own storage. Assigning productID_6 leaves description_6, picture_6,
    ''' color_6 and t_show_6 as they were, so changing the product on a key without also assigning
    ''' its text keeps the old description and picture.
    ''' </summary>
    Public productID_6 As Integer
    Public description_6 As String
    Public picture_6 As String
    Public color_6 As String
    Public t_show_6 As Integer
    ''' <summary>
    ''' Clearing a key means restoring all five defaults: 0 for productID_7 and t_show_7, and
    ''' Nothing for the three Strings. Only then does the slot read the same as on a fresh instance.
    ''' </summary>
    Public productID_7 As Integer
    Public description_7 As String
    Public picture_7 As String
    Public color_7 As String
    Public t_show_7 As Integer
    ''' <summary>
    ''' quickProductDTO is a class, so passing a record to another method shares it rather than
    ''' copying it. If that method assigns productID_8, the caller's record changes too.
    ''' </summary>
    Public productID_8 As Integer
    Public description_8 As String
    Public picture_8 As String
    Public color_8 As String
    Public t_show_8 As Integer
    ''' <summary>
    ''' productID fields are Int32, so any value from -2147483648 to 2147483647 fits. Nothing here
    ''' rejects negatives or numbers that no product carries.
    ''' </summary>
    Public productID_9 As Integer
    Public description_9 As String
    Public picture_9 As String
    Public color_9 As String
    Public t_show_9 As Integer
    ''' <summary>
    ''' From slot 10 on the suffix has two digits, so a prefix test such as
    ''' StartsWith("productID_1") matches productID_1 and also productID_10 through productID_19.
    ''' Compare whole names or parsed numbers instead.
    ''' </summary>
    Public productID_10 As Integer
    Public description_10 As String
    Public picture_10 As String
    Public color_10 As String
    Public t_show_10 As Integer
    ''' <summary>
    ''' 24 slots of five fields plus ID make 121 public fields, and each has a matching property.
    ''' Reflection code that walks both fields and properties therefore meets every value twice.
    ''' </summary>
    Public productID_11 As Integer
    Public description_11 As String
    Public picture_11 As String
    Public color_11 As String
    Public t_show_11 As Integer
    ''' <summary>
    ''' Nothing stops two slots from holding the same productID. Code that looks a key up by product
    ''' can find more than one slot and has to pick among them.
    ''' </summary>
    Public productID_12 As Integer
    Public description_12 As String
    Public picture_12 As String
    Public color_12 As String
    Public t_show_12 As Integer
    ''' <summary>
    ''' Strings are immutable in .NET, so giving description_13 the same text as another slot lets
    ''' both refer to one String. A later assignment to either slot replaces only that slot's
    ''' reference.
    ''' </summary>
    Public productID_13 As Integer
    Public description_13 As String
    Public picture_13 As String
    Public color_13 As String
    Public t_show_13 As Integer
    ''' <summary>
    ''' productID_14 = 0 and t_show_14 = 0 are separate tests, since nothing ties the two together.
    ''' A slot can hold a product while t_show_14 is 0, or hold 0 as its product while t_show_14 is
    ''' nonzero.
    ''' </summary>
    Public productID_14 As Integer
    Public description_14 As String
    Public picture_14 As String
    Public color_14 As String
    Public t_show_14 As Integer
    ''' <summary>
    ''' color_15 takes any text. The class never parses it, so the format a writer stores is exactly
    ''' what every reader receives.
    ''' </summary>
    Public productID_15 As Integer
    Public description_15 As String
    Public picture_15 As String
    Public color_15 As String
    Public t_show_15 As Integer
    ''' <summary>
    ''' Filling the record from an ordered list puts item k in the fields ending _k, counting from
    ''' 1. The sixteenth item lands here, and a seventeenth needs slot 17.
    ''' </summary>
    Public productID_16 As Integer
    Public description_16 As String
    Public picture_16 As String
    Public color_16 As String
    Public t_show_16 As Integer
    ''' <summary>
    ''' No field here records how many slots are in use. Counting filled keys means checking each of
    ''' the 24 productID or t_show fields in turn.
    ''' </summary>
    Public productID_17 As Integer
    Public description_17 As String
    Public picture_17 As String
    Public color_17 As String
    Public t_show_17 As Integer
    Public productID_18 As Integer
    Public description_18 As String
    Public picture_18 As String
    Public color_18 As String
    Public t_show_18 As Integer
    Public productID_19 As Integer
    Public description_19 As String
    Public picture_19 As String
    Public color_19 As String
    Public t_show_19 As Integer
    Public productID_20 As Integer
    Public description_20 As String
    Public picture_20 As String
    Public color_20 As String
    Public t_show_20 As Integer
    ''' <summary>
    ''' Slots 21 to 24 keep the same five-field pattern. Any mapping that lists slot fields by hand
    ''' must include these four to cover all 24 keys.
    ''' </summary>
    Public productID_21 As Integer
    Public description_21 As String
    Public picture_21 As String
    Public color_21 As String
    Public t_show_21 As Integer
    Public productID_22 As Integer
    Public description_22 As String
    Public picture_22 As String
    Public color_22 As String
    Public t_show_22 As Integer
    Public productID_23 As Integer
    Public description_23 As String
    Public picture_23 As String
    Public color_23 As String
    Public t_show_23 As Integer
    Public productID_24 As Integer
    Public description_24 As String
    Public picture_24 As String
    Public color_24 As String
    ''' <summary>
    ''' Slot 24 is the last one. A 25th key would need five new fields and five new properties
    ''' following the same naming, plus updates wherever callers name the slots.
    ''' </summary>
    Public t_show_24 As Integer


    ''' <summary>
    ''' On a fresh instance every productID_N and t_show_N is 0, and every description, picture and
    ''' colour is Nothing. An empty slot therefore reads as product 0 with no text.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' With this overload present, VB does not add a parameterless constructor by itself. The
    ''' explicit empty Sub New is what keeps New quickProductDTO() valid for callers and for any
    ''' code that creates instances without arguments.
    ''' </summary>
    Public Sub New(ByVal ID As Integer)

    End Sub

    ''' <summary>
    ''' ID identifies the whole record, not any one slot.
    ''' </summary>
    Public Property IDProperty() As Integer
        Get
            ' The property is named IDProperty rather than ID because VB names are
            ' case-insensitive and a property may not share its name with a field in the same
            ' class. Every slot property follows the same rule of field name plus Property.
            Return ID
        End Get
        Set(ByVal Value As Integer)
            ' Any Integer is stored, 0 and negatives included, and no event or notification is
            ' raised. A caller sees the change only by reading ID again.
            ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 1. All 24 slots share this layout. Each property only stores and returns its field, and
    ''' setting one slot never touches another slot.
    ''' </summary>
    Public Property color_1Property() As String
        Get
            ' Returns the stored reference as is. No default colour is substituted, so an unfilled
            ' slot yields Nothing here.
            Return color_1
        End Get
        Set(ByVal Value As String)
            ' Assigning Nothing is accepted and returns the colour to its fresh-instance state.
            ' Callers cannot tell that apart from a colour that was never set.
            color_1 = Value
        End Set
    End Property
    ''' <summary>
    ''' May be Nothing for a slot that was never filled. Code that draws or measures the text must
    ''' allow for that.
    ''' </summary>
    Public Property description_1Property() As String
        Get
            Return description_1
        End Get
        Set(ByVal Value As String)
            description_1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as given. This class never loads, checks or resizes the picture.
    ''' </summary>
    Public Property picture_1Property() As String
        Get
            Return picture_1
        End Get
        Set(ByVal Value As String)
            picture_1 = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 is both the default and what an unfilled slot holds, so 0 cannot be told apart from an
    ''' empty key.
    ''' </summary>
    Public Property productID_1Property() As Integer
        Get
            ' Integer is a value type, so the number returned is a copy. Adding to it in the
            ' caller leaves productID_1 unchanged until the setter is called.
            Return productID_1
        End Get
        Set(ByVal Value As Integer)
            ' Any Int32 is accepted without a lookup. Nothing checks that the number names a real
            ' product, so a wrong ID is stored and returned as is.
            productID_1 = Value
        End Set
    End Property
    ''' <summary>
    ''' An Integer that starts at 0. Reading it as a Boolean treats any nonzero value as True.
    ''' </summary>
    Public Property t_show_1Property() As Integer
        Get
            Return t_show_1
        End Get
        Set(ByVal Value As Integer)
            ' In VB CInt(True) is -1, so storing a converted Boolean True here gives -1, not 1. A
            ' reader testing = 1 misses it, while a test for <> 0 catches it.
            t_show_1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Property names are the field name plus "Property", so GetProperty("color_" &amp; n &amp;
    ''' "Property") with n = 2 returns this one. GetProperty("color_2") finds nothing, because that
    ''' name belongs to the field.
    ''' </summary>
    Public Property color_2Property() As String
        Get
            Return color_2
        End Get
        Set(ByVal Value As String)
            color_2 = Value
        End Set
    End Property
    Public Property description_2Property() As String
        Get
            Return description_2
        End Get
        Set(ByVal Value As String)
            description_2 = Value
        End Set
    End Property
    Public Property picture_2Property() As String
        Get
            Return picture_2
        End Get
        Set(ByVal Value As String)
            picture_2 = Value
        End Set
    End Property
    Public Property productID_2Property() As Integer
        Get
            Return productID_2
        End Get
        Set(ByVal Value As Integer)
            productID_2 = Value
        End Set
    End Property
    Public Property t_show_2Property() As Integer
        Get
            Return t_show_2
        End Get
        Set(ByVal Value As Integer)
            t_show_2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Each getter and setter must name the field with its own suffix: color_3Property reads and
    ''' writes color_3. A slot's five properties together cover exactly its five _3 fields.
    ''' </summary>
    Public Property color_3Property() As String
        Get
            Return color_3
        End Get
        Set(ByVal Value As String)
            color_3 = Value
        End Set
    End Property
    Public Property description_3Property() As String
        Get
            Return description_3
        End Get
        Set(ByVal Value As String)
            description_3 = Value
        End Set
    End Property
    Public Property picture_3Property() As String
        Get
            Return picture_3
        End Get
        Set(ByVal Value As String)
            picture_3 = Value
        End Set
    End Property
    Public Property productID_3Property() As Integer
        Get
            Return productID_3
        End Get
        Set(ByVal Value As Integer)
            productID_3 = Value
        End Set
    End Property
    Public Property t_show_3Property() As Integer
        Get
            Return t_show_3
        End Get
        Set(ByVal Value As Integer)
            t_show_3 = Value
        End Set
    End Property

    ''' <summary>
    ''' The setters raise no change notification, and the class implements no change interface. A
    ''' control bound to color_4Property does not refresh by itself when a value changes.
    ''' </summary>
    Public Property color_4Property() As String
        Get
            Return color_4
        End Get
        Set(ByVal Value As String)
            color_4 = Value
        End Set
    End Property
    Public Property description_4Property() As String
        Get
            Return description_4
        End Get
        Set(ByVal Value As String)
            description_4 = Value
        End Set
    End Property
    Public Property picture_4Property() As String
        Get
            Return picture_4
        End Get
        Set(ByVal Value As String)
            picture_4 = Value
        End Set
    End Property
    Public Property productID_4Property() As Integer
        Get
            Return productID_4
        End Get
        Set(ByVal Value As Integer)
            productID_4 = Value
        End Set
    End Property
    Public Property t_show_4Property() As Integer
        Get
            Return t_show_4
        End Get
        Set(ByVal Value As Integer)
            t_show_4 = Value
        End Set
    End Property

    ''' <summary>
    ''' The class does not override Equals, so two records whose ID and all 120 slot values match
    ''' still compare unequal with Equals. Comparing records means comparing their fields one by
    ''' one.
    ''' </summary>
    Public Property color_5Property() As String
        Get
            Return color_5
        End Get
        Set(ByVal Value As String)
            color_5 = Value
        End Set
    End Property
    Public Property description_5Property() As String
        Get
            Return description_5
        End Get
        Set(ByVal Value As String)
            description_5 = Value
        End Set
    End Property
    Public Property picture_5Property() As String
        Get
            Return picture_5
        End Get
        Set(ByVal Value As String)
            picture_5 = Value
        End Set
    End Property
    Public Property productID_5Property() As Integer
        Get
            Return productID_5
        End Get
        Set(ByVal Value As Integer)
            productID_5 = Value
        End Set
    End Property
    Public Property t_show_5Property() As Integer
        Get
            Return t_show_5
        End Get
        Set(ByVal Value As Integer)
            t_show_5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Getters do no work beyond a field read. Reading a slot property repeatedly returns the same
    ''' value until something assigns the field or its property.
    ''' </summary>
    Public Property color_6Property() As String
        Get
            Return color_6
        End Get
        Set(ByVal Value As String)
            color_6 = Value
        End Set
    End Property
    Public Property description_6Property() As String
        Get
            Return description_6
        End Get
        Set(ByVal Value As String)
            description_6 = Value
        End Set
    End Property
    Public Property picture_6Property() As String
        Get
            Return picture_6
        End Get
        Set(ByVal Value As String)
            picture_6 = Value
        End Set
    End Property
    Public Property productID_6Property() As Integer
        Get
            Return productID_6
        End Get
        Set(ByVal Value As Integer)
            productID_6 = Value
        End Set
    End Property
    Public Property t_show_6Property() As Integer
        Get
            Return t_show_6
        End Get
        Set(ByVal Value As Integer)
            t_show_6 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot k is simply the one whose names end in _k. The 24 slots have no gaps, so every number
    ''' from 1 to 24 has all five properties.
    ''' </summary>
    Public Property color_7Property() As String
        Get
            Return color_7
        End Get
        Set(ByVal Value As String)
            color_7 = Value
        End Set
    End Property
    Public Property description_7Property() As String
        Get
            Return description_7
        End Get
        Set(ByVal Value As String)
            description_7 = Value
        End Set
    End Property
    Public Property picture_7Property() As String
        Get
            Return picture_7
        End Get
        Set(ByVal Value As String)
            picture_7 = Value
        End Set
    End Property
    Public Property productID_7Property() As Integer
        Get
            Return productID_7
        End Get
        Set(ByVal Value As Integer)
            productID_7 = Value
        End Set
    End Property
    Public Property t_show_7Property() As Integer
        Get
            Return t_show_7
        End Get
        Set(ByVal Value As Integer)
            t_show_7 = Value
        End Set
    End Property


    ''' <summary>
    ''' Slot 8 begins here. The layout is the same as slot 1.
    ''' </summary>
    Public Property color_8Property() As String
        Get
            Return color_8
        End Get
        Set(ByVal Value As String)
            color_8 = Value
        End Set
    End Property
    Public Property description_8Property() As String
        Get
            Return description_8
        End Get
        Set(ByVal Value As String)
            description_8 = Value
        End Set
    End Property
    Public Property picture_8Property() As String
        Get
            Return picture_8
        End Get
        Set(ByVal Value As String)
            picture_8 = Value
        End Set
    End Property
    Public Property productID_8Property() As Integer
        Get
            Return productID_8
        End Get
        Set(ByVal Value As Integer)
            productID_8 = Value
        End Set
    End Property
    Public Property t_show_8Property() As Integer
        Get
            Return t_show_8
        End Get
        Set(ByVal Value As Integer)
            t_show_8 = Value
        End Set
    End Property

    ''' <summary>
    ''' For slot 9 the property names are color_9Property, description_9Property, picture_9Property,
    ''' productID_9Property and t_show_9Property. A lookup built from names must match them letter
    ''' for letter in that form.
    ''' </summary>
    Public Property color_9Property() As String
        Get
            Return color_9
        End Get
        Set(ByVal Value As String)
            color_9 = Value
        End Set
    End Property
    Public Property description_9Property() As String
        Get
            Return description_9
        End Get
        Set(ByVal Value As String)
            description_9 = Value
        End Set
    End Property
    Public Property picture_9Property() As String
        Get
            Return picture_9
        End Get
        Set(ByVal Value As String)
            picture_9 = Value
        End Set
    End Property
    Public Property productID_9Property() As Integer
        Get
            Return productID_9
        End Get
        Set(ByVal Value As Integer)
            productID_9 = Value
        End Set
    End Property
    Public Property t_show_9Property() As Integer
        Get
            Return t_show_9
        End Get
        Set(ByVal Value As Integer)
            t_show_9 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 10 begins here. The layout is the same as slot 1.
    ''' </summary>
    Public Property color_10Property() As String
        Get
            Return color_10
        End Get
        Set(ByVal Value As String)
            color_10 = Value
        End Set
    End Property
    Public Property description_10Property() As String
        Get
            Return description_10
        End Get
        Set(ByVal Value As String)
            description_10 = Value
        End Set
    End Property
    Public Property picture_10Property() As String
        Get
            Return picture_10
        End Get
        Set(ByVal Value As String)
            picture_10 = Value
        End Set
    End Property
    Public Property productID_10Property() As Integer
        Get
            Return productID_10
        End Get
        Set(ByVal Value As Integer)
            productID_10 = Value
        End Set
    End Property
    Public Property t_show_10Property() As Integer
        Get
            Return t_show_10
        End Get
        Set(ByVal Value As Integer)
            t_show_10 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 11 behaves like every other slot. The class gives no slot a special meaning, so any
    ''' ordering or grouping of keys comes from the code that fills them.
    ''' </summary>
    Public Property color_11Property() As String
        Get
            Return color_11
        End Get
        Set(ByVal Value As String)
            color_11 = Value
        End Set
    End Property
    Public Property description_11Property() As String
        Get
            Return description_11
        End Get
        Set(ByVal Value As String)
            description_11 = Value
        End Set
    End Property
    Public Property picture_11Property() As String
        Get
            Return picture_11
        End Get
        Set(ByVal Value As String)
            picture_11 = Value
        End Set
    End Property
    Public Property productID_11Property() As Integer
        Get
            Return productID_11
        End Get
        Set(ByVal Value As Integer)
            productID_11 = Value
        End Set
    End Property
    Public Property t_show_11Property() As Integer
        Get
            Return t_show_11
        End Get
        Set(ByVal Value As Integer)
            t_show_11 = Value
        End Set
    End Property


    ''' <summary>
    ''' Slot 12 begins here. The layout is the same as slot 1.
    ''' </summary>
    Public Property color_12Property() As String
        Get
            Return color_12
        End Get
        Set(ByVal Value As String)
            color_12 = Value
        End Set
    End Property
    Public Property description_12Property() As String
        Get
            Return description_12
        End Get
        Set(ByVal Value As String)
            description_12 = Value
        End Set
    End Property
    Public Property picture_12Property() As String
        Get
            Return picture_12
        End Get
        Set(ByVal Value As String)
            picture_12 = Value
        End Set
    End Property
    Public Property productID_12Property() As Integer
        Get
            Return productID_12
        End Get
        Set(ByVal Value As Integer)
            productID_12 = Value
        End Set
    End Property
    Public Property t_show_12Property() As Integer
        Get
            Return t_show_12
        End Get
        Set(ByVal Value As Integer)
            t_show_12 = Value
        End Set
    End Property

    Public Property color_13Property() As String
        Get
            Return color_13
        End Get
        Set(ByVal Value As String)
            color_13 = Value
        End Set
    End Property
    ''' <summary>
    ''' Reading description_13Property on a fresh record returns Nothing, and calling Length or Trim
    ''' on that result throws NullReferenceException.
    ''' </summary>
    Public Property description_13Property() As String
        Get
            Return description_13
        End Get
        Set(ByVal Value As String)
            description_13 = Value
        End Set
    End Property
    Public Property picture_13Property() As String
        Get
            Return picture_13
        End Get
        Set(ByVal Value As String)
            picture_13 = Value
        End Set
    End Property
    Public Property productID_13Property() As Integer
        Get
            Return productID_13
        End Get
        Set(ByVal Value As Integer)
            productID_13 = Value
        End Set
    End Property
    Public Property t_show_13Property() As Integer
        Get
            Return t_show_13
        End Get
        Set(ByVal Value As Integer)
            t_show_13 = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing a slot's type, for example making color_14 an Integer, means editing the field and
    ''' its property together, because the property's declared type and its Value parameter must
    ''' match the field. Making the same change in the other 23 slots keeps the layout uniform.
    ''' </summary>
    Public Property color_14Property() As String
        Get
            Return color_14
        End Get
        Set(ByVal Value As String)
            color_14 = Value
        End Set
    End Property
    Public Property description_14Property() As String
        Get
            Return description_14
        End Get
        Set(ByVal Value As String)
            description_14 = Value
        End Set
    End Property
    Public Property picture_14Property() As String
        Get
            Return picture_14
        End Get
        Set(ByVal Value As String)
            picture_14 = Value
        End Set
    End Property
    Public Property productID_14Property() As Integer
        Get
            Return productID_14
        End Get
        Set(ByVal Value As Integer)
            productID_14 = Value
        End Set
    End Property
    Public Property t_show_14Property() As Integer
        Get
            Return t_show_14
        End Get
        Set(ByVal Value As Integer)
            t_show_14 = Value
        End Set
    End Property

    Public Property color_15Property() As String
        Get
            Return color_15
        End Get
        Set(ByVal Value As String)
            color_15 = Value
        End Set
    End Property
    Public Property description_15Property() As String
        Get
            Return description_15
        End Get
        Set(ByVal Value As String)
            description_15 = Value
        End Set
    End Property
    Public Property picture_15Property() As String
        Get
            Return picture_15
        End Get
        Set(ByVal Value As String)
            picture_15 = Value
        End Set
    End Property
    Public Property productID_15Property() As Integer
        Get
            Return productID_15
        End Get
        Set(ByVal Value As Integer)
            productID_15 = Value
        End Set
    End Property
    Public Property t_show_15Property() As Integer
        Get
            Return t_show_15
        End Get
        Set(ByVal Value As Integer)
            t_show_15 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 16 begins here. The layout is the same as slot 1.
    ''' </summary>
    Public Property color_16Property() As String
        Get
            Return color_16
        End Get
        Set(ByVal Value As String)
            color_16 = Value
        End Set
    End Property
    Public Property description_16Property() As String
        Get
            Return description_16
        End Get
        Set(ByVal Value As String)
            description_16 = Value
        End Set
    End Property
    Public Property picture_16Property() As String
        Get
            Return picture_16
        End Get
        Set(ByVal Value As String)
            picture_16 = Value
        End Set
    End Property
    Public Property productID_16Property() As Integer
        Get
            Return productID_16
        End Get
        Set(ByVal Value As Integer)
            productID_16 = Value
        End Set
    End Property
    Public Property t_show_16Property() As Integer
        Get
            Return t_show_16
        End Get
        Set(ByVal Value As Integer)
            t_show_16 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setters take Value ByVal, so for the String properties the reference is passed. Since a
    ''' String cannot be altered in place, the caller's variable and the slot still hold the same
    ''' text afterwards.
    ''' </summary>
    Public Property color_17Property() As String
        Get
            Return color_17
        End Get
        Set(ByVal Value As String)
            color_17 = Value
        End Set
    End Property
    Public Property description_17Property() As String
        Get
            Return description_17
        End Get
        Set(ByVal Value As String)
            description_17 = Value
        End Set
    End Property
    Public Property picture_17Property() As String
        Get
            Return picture_17
        End Get
        Set(ByVal Value As String)
            picture_17 = Value
        End Set
    End Property
    Public Property productID_17Property() As Integer
        Get
            Return productID_17
        End Get
        Set(ByVal Value As Integer)
            productID_17 = Value
        End Set
    End Property
    Public Property t_show_17Property() As Integer
        Get
            Return t_show_17
        End Get
        Set(ByVal Value As Integer)
            t_show_17 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 18's getters return Nothing for any String never assigned, whatever order the setters
    ''' ran in. The class requires no call order before reading.
    ''' </summary>
    Public Property color_18Property() As String
        Get
            Return color_18
        End Get
        Set(ByVal Value As String)
            color_18 = Value
        End Set
    End Property
    Public Property description_18Property() As String
        Get
            Return description_18
        End Get
        Set(ByVal Value As String)
            description_18 = Value
        End Set
    End Property
    Public Property picture_18Property() As String
        Get
            Return picture_18
        End Get
        Set(ByVal Value As String)
            picture_18 = Value
        End Set
    End Property
    Public Property productID_18Property() As Integer
        Get
            Return productID_18
        End Get
        Set(ByVal Value As Integer)
            productID_18 = Value
        End Set
    End Property
    Public Property t_show_18Property() As Integer
        Get
            Return t_show_18
        End Get
        Set(ByVal Value As Integer)
            t_show_18 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slots 19 to 24 are the last six. A loop over suffixes from 1 to 24 reaches each of them,
    ''' while a bound of 25 asks for names that do not exist, and reflection returns Nothing for
    ''' those.
    ''' </summary>
    Public Property color_19Property() As String
        Get
            Return color_19
        End Get
        Set(ByVal Value As String)
            color_19 = Value
        End Set
    End Property
    Public Property description_19Property() As String
        Get
            Return description_19
        End Get
        Set(ByVal Value As String)
            description_19 = Value
        End Set
    End Property
    Public Property picture_19Property() As String
        Get
            Return picture_19
        End Get
        Set(ByVal Value As String)
            picture_19 = Value
        End Set
    End Property
    Public Property productID_19Property() As Integer
        Get
            Return productID_19
        End Get
        Set(ByVal Value As Integer)
            productID_19 = Value
        End Set
    End Property
    Public Property t_show_19Property() As Integer
        Get
            Return t_show_19
        End Get
        Set(ByVal Value As Integer)
            t_show_19 = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot 20 begins here. The layout is the same as slot 1.
    ''' </summary>
    Public Property color_20Property() As String
        Get
            Return color_20
        End Get
        Set(ByVal Value As String)
            color_20 = Value
        End Set
    End Property
    Public Property description_20Property() As String
        Get
            Return description_20
        End Get
        Set(ByVal Value As String)
            description_20 = Value
        End Set
    End Property
    Public Property picture_20Property() As String
        Get
            Return picture_20
        End Get
        Set(ByVal Value As String)
            picture_20 = Value
        End Set
    End Property
    Public Property productID_20Property() As Integer
        Get
            Return productID_20
        End Get
        Set(ByVal Value As Integer)
            productID_20 = Value
        End Set
    End Property
    Public Property t_show_20Property() As Integer
        Get
            Return t_show_20
        End Get
        Set(ByVal Value As Integer)
            t_show_20 = Value
        End Set
    End Property

    ''' <summary>
    ''' None of the slot setters compares the old and new values. Assigning the same value again is
    ''' simply a repeat store with no other effect.
    ''' </summary>
    Public Property color_21Property() As String
        Get
            Return color_21
        End Get
        Set(ByVal Value As String)
            color_21 = Value
        End Set
    End Property
    Public Property description_21Property() As String
        Get
            Return description_21
        End Get
        Set(ByVal Value As String)
            description_21 = Value
        End Set
    End Property
    Public Property picture_21Property() As String
        Get
            Return picture_21
        End Get
        Set(ByVal Value As String)
            picture_21 = Value
        End Set
    End Property
    Public Property productID_21Property() As Integer
        Get
            Return productID_21
        End Get
        Set(ByVal Value As Integer)
            productID_21 = Value
        End Set
    End Property
    Public Property t_show_21Property() As Integer
        Get
            Return t_show_21
        End Get
        Set(ByVal Value As Integer)
            t_show_21 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a slot's properties in any order gives the same end state, because each setter
    ''' writes only its own field and reads nothing else.
    ''' </summary>
    Public Property color_22Property() As String
        Get
            Return color_22
        End Get
        Set(ByVal Value As String)
            color_22 = Value
        End Set
    End Property
    Public Property description_22Property() As String
        Get
            Return description_22
        End Get
        Set(ByVal Value As String)
            description_22 = Value
        End Set
    End Property
    Public Property picture_22Property() As String
        Get
            Return picture_22
        End Get
        Set(ByVal Value As String)
            picture_22 = Value
        End Set
    End Property
    Public Property productID_22Property() As Integer
        Get
            Return productID_22
        End Get
        Set(ByVal Value As Integer)
            productID_22 = Value
        End Set
    End Property
    Public Property t_show_22Property() As Integer
        Get
            Return t_show_22
        End Get
        Set(ByVal Value As Integer)
            t_show_22 = Value
        End Set
    End Property

    ''' <summary>
    ''' A one-based key number of 23 maps straight to these names with no offset. The matching
    ''' zero-based index would be 22.
    ''' </summary>
    Public Property color_23Property() As String
        Get
            Return color_23
        End Get
        Set(ByVal Value As String)
            color_23 = Value
        End Set
    End Property
    Public Property description_23Property() As String
        Get
            Return description_23
        End Get
        Set(ByVal Value As String)
            description_23 = Value
        End Set
    End Property
    Public Property picture_23Property() As String
        Get
            Return picture_23
        End Get
        Set(ByVal Value As String)
            picture_23 = Value
        End Set
    End Property
    Public Property productID_23Property() As Integer
        Get
            Return productID_23
        End Get
        Set(ByVal Value As Integer)
            productID_23 = Value
        End Set
    End Property
    Public Property t_show_23Property() As Integer
        Get
            Return t_show_23
        End Get
        Set(ByVal Value As Integer)
            t_show_23 = Value
        End Set
    End Property

    Public Property color_24Property() As String
        Get
            Return color_24
        End Get
        Set(ByVal Value As String)
            ' Like every String setter, this one accepts text of any length. Nothing trims or
            ' limits color_24.
            color_24 = Value
        End Set
    End Property
    Public Property description_24Property() As String
        Get
            Return description_24
        End Get
        Set(ByVal Value As String)
            description_24 = Value
        End Set
    End Property
    Public Property picture_24Property() As String
        Get
            Return picture_24
        End Get
        Set(ByVal Value As String)
            picture_24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Like every productID property, this one holds Int32 values only. A product number held as
    ''' Long elsewhere must be converted, and a value over 2147483647 makes CInt throw
    ''' OverflowException.
    ''' </summary>
    Public Property productID_24Property() As Integer
        Get
            Return productID_24
        End Get
        Set(ByVal Value As Integer)
            productID_24 = Value
        End Set
    End Property
    Public Property t_show_24Property() As Integer
        Get
            ' A zero-based index of 23 arrives here, the highest index the record can serve.
            Return t_show_24
        End Get
        Set(ByVal Value As Integer)
            t_show_24 = Value
        End Set
    End Property

End Class
End Namespace
