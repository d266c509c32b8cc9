' Common.mainFunctions (non-printing part) and the sort helpers of the root namespace.
Public Class CommonTests

    ''' <summary>
    ''' Sets only the index, category and product name, the three keys the sort test compares by.
    ''' </summary>
    Private Function cartLine(ByVal index As Integer, ByVal category As Integer, ByVal product As String) As DTO.Product.cartDTO
        Dim line As New DTO.Product.cartDTO
        line.t_indexProperty = index
        line.t_itemCategoryProperty = category
        line.t_productProperty = product
        Return line
    End Function

    <Fact>
    Public Sub SortCartItemsOrdersByTheNamedProperty()
        ' Each key puts the three lines in a different order: by index 1, 2, 3 gives Steak, Chips,
        ' Burger; by category 1, 2, 3 gives Burger, Steak, Chips; by name the order is
        ' alphabetical.
        Dim cart As New List(Of DTO.Product.cartDTO) From {cartLine(2, 3, "Chips"), cartLine(3, 1, "Burger"), cartLine(1, 2, "Steak")}

        ' The comparer is told which property to compare by its name as text, and each sort starts
        ' from the order the previous one left.
        cart.Sort(New sortCartItems("t_indexProperty"))
        Assert.Equal({"Steak", "Chips", "Burger"}, cart.Select(Function(l) l.t_productProperty).ToArray())

        cart.Sort(New sortCartItems("t_itemCategoryProperty"))
        Assert.Equal({"Burger", "Steak", "Chips"}, cart.Select(Function(l) l.t_productProperty).ToArray())

        cart.Sort(New sortCartItems("t_productProperty"))
        Assert.Equal({"Burger", "Chips", "Steak"}, cart.Select(Function(l) l.t_productProperty).ToArray())
    End Sub

    <Fact>
    Public Sub SortByReservationNewOrdersByStart()
        Dim bookings As New List(Of DTO.Reservations.reservationPanelDTO)
        ' Starts are added out of order so the sort has to move them.
        For Each start As Integer In {1900, 1150, 1800}
            bookings.Add(New DTO.Reservations.reservationPanelDTO With {.t_startingProperty = start})
        Next

        bookings.Sort(New sortByReservationNew("t_startingProperty"))

        Assert.Equal({1150, 1800, 1900}, bookings.Select(Function(b) b.t_startingProperty).ToArray())
    End Sub

    <Fact>
    Public Sub RestrictAccessDisablesWhatANonAdminMayNotUse()
        TheProgram.Start()
        ' Both calls run in one Ui.Run on frmMain's thread, so the non-admin state of the buttons
        ' is read before the admin call changes the same buttons.
        Dim enabled As Boolean() = Ui.Run(Function()
                                              Common.mainFunctions.restrictAccess(0)
                                              Dim nonAdmin = {TheProgram.Main.btnDeleteOrder.Enabled, TheProgram.Main.btnPOSOptions.Enabled, TheProgram.Main.btnUpdatePOS.Enabled}
                                              Common.mainFunctions.restrictAccess(1)
                                              Return nonAdmin.Concat({TheProgram.Main.btnPOSOptions.Enabled}).ToArray()
                                          End Function)

        Assert.Equal({False, False, False, True}, enabled)
        ' restrictAccess also records the level in the shared Common.Constants.isAdmin, which the
        ' second call leaves at 1.
        Assert.Equal(1, Common.Constants.isAdmin)
    End Sub

    <Fact>
    Public Sub CheckIfNumberIsDoubleLetsOnlyDigitsAndOnePointThrough()
        ' The text starts with no point, so the first point is let through; once the text is 12.5
        ' a second point is refused, and Handled set to True is how a key is refused.
        Dim box As New TextBox With {.Text = "12"}
        Dim digit As New KeyPressEventArgs("7"c)
        Dim point As New KeyPressEventArgs("."c)
        Dim letter As New KeyPressEventArgs("x"c)
        Common.mainFunctions.checkIfNumberIsDouble(box, digit)
        Common.mainFunctions.checkIfNumberIsDouble(box, point)
        Common.mainFunctions.checkIfNumberIsDouble(box, letter)

        box.Text = "12.5"
        Dim secondPoint As New KeyPressEventArgs("."c)
        Common.mainFunctions.checkIfNumberIsDouble(box, secondPoint)

        Assert.False(digit.Handled)
        Assert.False(point.Handled)
        Assert.True(letter.Handled)
        Assert.True(secondPoint.Handled)
    End Sub

End Class
