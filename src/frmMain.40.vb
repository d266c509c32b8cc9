' Runs the main form's on-screen delivery keyboard and its customer search panel. Each delivery
' key adds a letter, digit or space to whichever textbox txt points at, or removes its last
' character, and then puts focus back on the matching delivery address box. showCustomerSearch
' fills the grid from the customer cache and moves the panel on screen; CustomerSearch_Hide moves
' it off again. Every search rebinds dgSearchResults and then calls clearSearchDG to reset column
' widths and visibility. The keyboard, search and grid handlers check barcodeFlag first, and when
' it is 1 they only call enterKeyPressed.
Imports System.Data
Imports System.Data.OleDb

Imports ADODB
Imports Tyro.Integ

Imports AxCSDEFTLib
Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Imports jalraTix.Common


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



#Region "DELIVERY"
    ''' <summary>
    ''' The button's caption picks the edit, and "&amp;Backspace" matches with its mnemonic
    ''' ampersand included. A caption that matches no branch leaves txt unchanged, but focus is
    ''' still restored below. For example, with txt holding "AB", pressing A gives "ABA" and
    ''' Backspace gives "A".
    ''' </summary>
    Private Sub delivery_KeyboardClick(sender As System.Object, e As System.EventArgs) Handles delivery_Button1.Click, delivery_Button31.Click, delivery_Button32.Click, delivery_Button33.Click, delivery_Button34.Click, delivery_Button35.Click, delivery_Button36.Click, delivery_Button37.Click, delivery_Button38.Click, delivery_Button39.Click, delivery_Button28.Click, delivery_Button27.Click, delivery_Button25.Click, delivery_Button13.Click, delivery_Button26.Click, delivery_Button12.Click, delivery_Button3.Click, delivery_Button14.Click, delivery_Button17.Click, delivery_Button11.Click, delivery_Button4.Click, delivery_Button15.Click, delivery_Button18.Click, delivery_Button10.Click, delivery_Button5.Click, delivery_Button16.Click, delivery_Button19.Click, delivery_Button9.Click, delivery_Button6.Click, delivery_Button24.Click, delivery_Button20.Click, delivery_Button8.Click, delivery_Button7.Click, delivery_Button23.Click, delivery_Button21.Click, delivery_Button22.Click, delivery_Button40.Click, delivery_Button41.Click
        ' While barcodeFlag is 1 the click is turned into an Enter press and no character is
        ' typed.
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
            Exit Sub
        End If

        ' Every Handles entry is a Button, so sender can be cast to Button without a type check.
        Dim btnKey As System.Windows.Forms.Button = sender

        If btnKey.Text = "A" Then
            txt.Text &= "A"
        ElseIf btnKey.Text = "B" Then
            txt.Text &= "B"
        ElseIf btnKey.Text = "C" Then
            txt.Text &= "C"
        ElseIf btnKey.Text = "D" Then
            txt.Text &= "D"
        ElseIf btnKey.Text = "E" Then
            txt.Text &= "E"
        ElseIf btnKey.Text = "F" Then
            txt.Text &= "F"
        ElseIf btnKey.Text = "G" Then
            txt.Text &= "G"
        ElseIf btnKey.Text = "H" Then
            txt.Text &= "H"
        ElseIf btnKey.Text = "I" Then
            txt.Text &= "I"
        ElseIf btnKey.Text = "J" Then
            txt.Text &= "J"
        ElseIf btnKey.Text = "K" Then
            txt.Text &= "K"
        ElseIf btnKey.Text = "L" Then
            txt.Text &= "L"
        ElseIf btnKey.Text = "M" Then
            txt.Text &= "M"
        ElseIf btnKey.Text = "N" Then
            txt.Text &= "N"
        ElseIf btnKey.Text = "O" Then
            txt.Text &= "O"
        ElseIf btnKey.Text = "P" Then
            txt.Text &= "P"
        ElseIf btnKey.Text = "Q" Then
            txt.Text &= "Q"
        ElseIf btnKey.Text = "R" Then
            txt.Text &= "R"
        ElseIf btnKey.Text = "S" Then
            txt.Text &= "S"
        ElseIf btnKey.Text = "T" Then
            txt.Text &= "T"
        ElseIf btnKey.Text = "U" Then
            txt.Text &= "U"
        ElseIf btnKey.Text = "V" Then
            txt.Text &= "V"
        ElseIf btnKey.Text = "W" Then
            txt.Text &= "W"
        ElseIf btnKey.Text = "X" Then
            txt.Text &= "X"
        ElseIf btnKey.Text = "Y" Then
            txt.Text &= "Y"
        ElseIf btnKey.Text = "Z" Then
            txt.Text &= "Z"


        ElseIf btnKey.Text = "0" Then
            txt.Text &= "0"
        ElseIf btnKey.Text = "1" Then
            txt.Text &= "1"
        ElseIf btnKey.Text = "2" Then
            txt.Text &= "2"
        ElseIf btnKey.Text = "3" Then
            txt.Text &= "3"
        ElseIf btnKey.Text = "4" Then
            txt.Text &= "4"
        ElseIf btnKey.Text = "5" Then
            txt.Text &= "5"
        ElseIf btnKey.Text = "6" Then
            txt.Text &= "6"
        ElseIf btnKey.Text = "7" Then
            txt.Text &= "7"
        ElseIf btnKey.Text = "8" Then
            txt.Text &= "8"
        ElseIf btnKey.Text = "9" Then
            txt.Text &= "9"

        ElseIf btnKey.Text = "SPACE" Then
            txt.Text &= " "
        ElseIf btnKey.Text = "&Backspace" Then

            ' Without this guard, Substring(0, -1) on empty text would throw
            ' ArgumentOutOfRangeException.
            If txt.Text <> "" Then
                txt.Text = txt.Text.Substring(0, txt.Text.Length - 1)
            End If

        End If

        ' The button click takes focus away from the textbox. txt is compared by Name to the four
        ' delivery address boxes, and the matching box's GotFocus handler is called and the box
        ' reselected so typing carries on there. When txt is any other control, focus is not
        ' restored.
        If txt.Name = t_address1_delivery.Name Then
            Call t_address1_GotFocus(sender, e)
            t_address1_delivery.Select()

        ElseIf txt.Name = t_address2_delivery.Name Then
            Call t_address2_GotFocus(sender, e)
            t_address2_delivery.Select()

        ElseIf txt.Name = t_address3_delivery.Name Then
            Call t_address3_GotFocus(sender, e)
            t_address3_delivery.Select()

        ElseIf txt.Name = t_address4_delivery.Name Then
            Call t_address4_GotFocus(sender, e)
            t_address4_delivery.Select()

        End If

    End Sub
#End Region

#Region "CUSTOMER"
    ''' <summary>
    ''' The grid is loaded before the panel is shown, so it never appears with stale results. The
    ''' main panel and the bottom-right panel are hidden while the search is open.
    ''' </summary>
    Sub showCustomerSearch()
        Call doLoadCustomer()

        showOptionPanel = 0


        pnlBottomRight.Visible = False
        xPanel_Main.Visible = False

        ' Horizontal position is half of Common.Constants.screenSize minus 408, and y is fixed at
        ' 22. With a screenSize of 1366 that gives x = 683 - 408 = 275.
        xPanel_Customer.Location = New System.Drawing.Size((Common.Constants.screenSize / 2) - 408, 22)

        t_search_customer.Select()

    End Sub


    ''' <summary>
    ''' The panel is hidden by moving it far off screen to (5000, 5000), not by setting Visible.
    ''' showCustomerSearch brings it back by setting Location again.
    ''' </summary>
    Sub CustomerSearch_Hide()
        pnlBottomRight.Visible = True
        xPanel_Customer.Location = New System.Drawing.Point(5000, 5000)
        xPanel_Main.Visible = True

    End Sub


    ''' <summary>
    ''' Puts the search panel back to its starting state and binds the whole customer cache to the
    ''' grid. Save is shown only when the cache has at least one customer.
    ''' </summary>
    Sub doLoadCustomer()

        ' Clearing the text raises TextChanged, but t_search_TextChanged searches only on
        ' non-blank text, so this line starts no search.
        t_search_customer.Text = ""

        btnSave_customer.Visible = False
        cboSearchOption_customer.SelectedIndex = 0

        Label2_customer.Visible = True
        t_search_customer.Visible = True
        btnSearch_customer.Visible = True

        Dim anyRecords As Integer = 0

        Dim allCustomers As New List(Of DTO.Customer.customerDTO)

        Dim customerCache As New DAO.Cache.cacheDAOImpl

        allCustomers = customerCache.getCustomerCache

        ' With an empty cache the grid is bound to an empty customer list, and save stays
        ' hidden.
        If allCustomers.Count > 0 Then
            btnSave_customer.Visible = True


            dgSearchResults.DataSource = allCustomers

            ' More than ten rows narrows column 15 in clearSearchDG from 99 to 82. For example, 11
            ' customers give a width of 82 and exactly 10 give 99.
            If allCustomers.Count > 10 Then
                anyRecords = 1
            End If

        Else
            Dim blank As New List(Of DTO.Customer.customerDTO)
            ' Binding an empty List(Of customerDTO) still generates columns from the DTO's
            ' properties, so clearSearchDG can address columns by index even when there are no
            ' results.
            dgSearchResults.DataSource = blank

        End If

        clearSearchDG(anyRecords)

    End Sub


    Private Sub t_search_customer_GotFocus(sender As Object, e As System.EventArgs) Handles t_search_customer.GotFocus
        ' Blue marks the focused search box, and SelectAll means the next typed text replaces the
        ' whole entry.
        t_search_customer.BackColor = Drawing.Color.FromArgb(0, 173, 238)
        t_search_customer.SelectAll()

    End Sub

    Private Sub t_search_customer_LostFocus(sender As Object, e As System.EventArgs) Handles t_search_customer.LostFocus
        t_search_customer.BackColor = Drawing.Color.FromArgb(135, 135, 135)

    End Sub

    ''' <summary>
    ''' Needs the grid to have at least 24 columns, indexes 0 to 23 in the order the customerDTO
    ''' binding produces them. Only columns 0, 1, 2, 14 and 15 stay visible. Rebinding regenerates
    ''' the columns, so both callers run this after every DataSource assignment. Widths are given as
    ''' strings and converted to Integer implicitly.
    ''' </summary>
    Sub clearSearchDG(anyRecords As Integer)
        Me.dgSearchResults.Columns(0).Width = "99"
        Me.dgSearchResults.Columns(1).Width = "150"
        Me.dgSearchResults.Columns(2).Width = "200"
        Me.dgSearchResults.Columns(14).Width = "200"

        If anyRecords = 1 Then
            Me.dgSearchResults.Columns(15).Width = "82"
        Else
            Me.dgSearchResults.Columns(15).Width = "99"
        End If


        Me.dgSearchResults.Columns(3).Visible = False
        Me.dgSearchResults.Columns(4).Visible = False
        Me.dgSearchResults.Columns(5).Visible = False
        Me.dgSearchResults.Columns(6).Visible = False
        Me.dgSearchResults.Columns(7).Visible = False
        Me.dgSearchResults.Columns(8).Visible = False
        Me.dgSearchResults.Columns(9).Visible = False
        Me.dgSearchResults.Columns(10).Visible = False
        Me.dgSearchResults.Columns(11).Visible = False
        Me.dgSearchResults.Columns(12).Visible = False
        Me.dgSearchResults.Columns(13).Visible = False
        Me.dgSearchResults.Columns(16).Visible = False
        Me.dgSearchResults.Columns(17).Visible = False
        Me.dgSearchResults.Columns(18).Visible = False
        Me.dgSearchResults.Columns(19).Visible = False
        Me.dgSearchResults.Columns(20).Visible = False
        Me.dgSearchResults.Columns(21).Visible = False
        Me.dgSearchResults.Columns(22).Visible = False
        Me.dgSearchResults.Columns(23).Visible = False


    End Sub

    Private Sub cboSearchOption_customer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchOption_customer.SelectedIndexChanged
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
            Exit Sub
        End If


        ' "Show All" hides the text entry and searches at once, since it needs no input. Any other
        ' option shows the entry controls and waits for typing.
        If cboSearchOption_customer.Text = "Show All" Then
            ' The text is cleared before the search, and TextChanged ignores blank text, so only
            ' the explicit call below searches.
            t_search_customer.Text = ""

            Label2_customer.Visible = False
            t_search_customer.Visible = False
            btnSearch_customer.Visible = False

            Call btnSearch_customer_Click(sender, e)

        Else
            Label2_customer.Visible = True
            t_search_customer.Visible = True
            btnSearch_customer.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The combo text chooses the data source. "Show All" reads the full customer cache, "Name /
    ''' Phone Number" searches the cache with the typed text, and any other option passes the text
    ''' and the option label to the customer DAO along with two zeros. Unlike doLoadCustomer, this
    ''' path never changes btnSave_customer's visibility.
    ''' </summary>
    Private Sub btnSearch_customer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch_customer.Click

        If barcodeFlag = 1 Then
            Call enterKeyPressed()
            Exit Sub
        End If


        Dim allCustomers As New List(Of DTO.Customer.customerDTO)
        Dim anyRecords As Integer = 0

        If cboSearchOption_customer.Text = "Show All" Then

            Dim customerCache As New DAO.Cache.cacheDAOImpl
            allCustomers = customerCache.getCustomerCache

        ElseIf cboSearchOption_customer.Text = "Name / Phone Number" Then

            Dim customerCache As New DAO.Cache.cacheDAOImpl
            allCustomers = customerCache.getCustomerSearchCache(t_search_customer.Text)


        Else
            Dim daoCustomer As New DAO.Customer.CustomerDAOImpl
            allCustomers = daoCustomer.getCustomer(t_search_customer.Text, cboSearchOption_customer.Text, 0, 0)

        End If

        ' Uses the same rule as doLoadCustomer: an empty result binds a blank list, and more than
        ' ten rows narrows column 15.
        If allCustomers.Count > 0 Then

            dgSearchResults.DataSource = allCustomers

            If allCustomers.Count > 10 Then
                anyRecords = 1
            End If

        Else
            Dim blank As New List(Of DTO.Customer.customerDTO)
            dgSearchResults.DataSource = blank

        End If

        Call clearSearchDG(anyRecords)

    End Sub


    ''' <summary>
    ''' Uses the same caption-to-character mapping as the delivery keyboard, but always edits
    ''' t_search_customer and then runs a search.
    ''' </summary>
    Private Sub customer_KeyboardClick(sender As System.Object, e As System.EventArgs) Handles customer_Button1.Click, customer_Button31.Click, customer_Button32.Click, customer_Button33.Click, customer_Button34.Click, customer_Button35.Click, customer_Button36.Click, customer_Button37.Click, customer_Button38.Click, customer_Button39.Click, customer_Button28.Click, customer_Button27.Click, customer_Button25.Click, customer_Button13.Click, customer_Button26.Click, customer_Button12.Click, customer_Button3.Click, customer_Button14.Click, customer_Button17.Click, customer_Button11.Click, customer_Button4.Click, customer_Button15.Click, customer_Button18.Click, customer_Button10.Click, customer_Button5.Click, customer_Button16.Click, customer_Button19.Click, customer_Button9.Click, customer_Button6.Click, customer_Button24.Click, customer_Button20.Click, customer_Button8.Click, customer_Button7.Click, customer_Button23.Click, customer_Button21.Click, customer_Button22.Click, customer_Button40.Click, customer_Button41.Click
        If barcodeFlag = 1 Then
            Call enterKeyPressed()
            Exit Sub
        End If

        Dim btnKey As System.Windows.Forms.Button = sender

        If btnKey.Text = "A" Then
            t_search_customer.Text &= "A"
        ElseIf btnKey.Text = "B" Then
            t_search_customer.Text &= "B"
        ElseIf btnKey.Text = "C" Then
            t_search_customer.Text &= "C"
        ElseIf btnKey.Text = "D" Then
            t_search_customer.Text &= "D"
        ElseIf btnKey.Text = "E" Then
            t_search_customer.Text &= "E"
        ElseIf btnKey.Text = "F" Then
            t_search_customer.Text &= "F"
        ElseIf btnKey.Text = "G" Then
            t_search_customer.Text &= "G"
        ElseIf btnKey.Text = "H" Then
            t_search_customer.Text &= "H"
        ElseIf btnKey.Text = "I" Then
            t_search_customer.Text &= "I"
        ElseIf btnKey.Text = "J" Then
            t_search_customer.Text &= "J"
        ElseIf btnKey.Text = "K" Then
            t_search_customer.Text &= "K"
        ElseIf btnKey.Text = "L" Then
            t_search_customer.Text &= "L"
        ElseIf btnKey.Text = "M" Then
            t_search_customer.Text &= "M"
        ElseIf btnKey.Text = "N" Then
            t_search_customer.Text &= "N"
        ElseIf btnKey.Text = "O" Then
            t_search_customer.Text &= "O"
        ElseIf btnKey.Text = "P" Then
            t_search_customer.Text &= "P"
        ElseIf btnKey.Text = "Q" Then
            t_search_customer.Text &= "Q"
        ElseIf btnKey.Text = "R" Then
            t_search_customer.Text &= "R"
        ElseIf btnKey.Text = "S" Then
            t_search_customer.Text &= "S"
        ElseIf btnKey.Text = "T" Then
            t_search_customer.Text &= "T"
        ElseIf btnKey.Text = "U" Then
            t_search_customer.Text &= "U"
        ElseIf btnKey.Text = "V" Then
            t_search_customer.Text &= "V"
        ElseIf btnKey.Text = "W" Then
            t_search_customer.Text &= "W"
        ElseIf btnKey.Text = "X" Then
            t_search_customer.Text &= "X"
        ElseIf btnKey.Text = "Y" Then
            t_search_customer.Text &= "Y"
        ElseIf btnKey.Text = "Z" Then
            t_search_customer.Text &= "Z"

        ElseIf btnKey.Text = "0" Then
            t_search_customer.Text &= "0"
        ElseIf btnKey.Text = "1" Then
            t_search_customer.Text &= "1"
        ElseIf btnKey.Text = "2" Then
            t_search_customer.Text &= "2"
        ElseIf btnKey.Text = "3" Then
            t_search_customer.Text &= "3"
        ElseIf btnKey.Text = "4" Then
            t_search_customer.Text &= "4"
        ElseIf btnKey.Text = "5" Then
            t_search_customer.Text &= "5"
        ElseIf btnKey.Text = "6" Then
            t_search_customer.Text &= "6"
        ElseIf btnKey.Text = "7" Then
            t_search_customer.Text &= "7"
        ElseIf btnKey.Text = "8" Then
            t_search_customer.Text &= "8"
        ElseIf btnKey.Text = "9" Then
            t_search_customer.Text &= "9"

        ElseIf btnKey.Text = "SPACE" Then
            t_search_customer.Text &= " "

        ElseIf btnKey.Text = "&Backspace" Then
            If t_search_customer.Text <> "" Then
                t_search_customer.Text = t_search_customer.Text.Substring(0, t_search_customer.Text.Length - 1)
            End If

        End If


        ' Reselecting can run the GotFocus handler, which selects all the text. Sending a Right
        ' arrow collapses that selection to the end, so the next key appends instead of replacing.
        t_search_customer.Select()

        SendKeys.Send("{RIGHT}")
        ' Changing the text has already fired TextChanged, which searches on non-blank text. This
        ' explicit call also searches after a Backspace that empties the box, a case TextChanged
        ' skips.
        Call btnSearch_customer_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Searches as the user types, but only when the trimmed text is non-blank, so clearing the box
    ''' leaves the previous results showing. Any exception from the search is swallowed without
    ''' notice.
    ''' </summary>
    Private Sub t_search_TextChanged(sender As System.Object, e As System.EventArgs) Handles t_search_customer.TextChanged
        Try
            If Me.t_search_customer.Text.Trim.Length > 0 Then
                Call btnSearch_customer_Click(sender, e)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgSearchResults_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgSearchResults.DoubleClick

        If barcodeFlag = 1 Then
            Call enterKeyPressed()
            Exit Sub
        End If

        ' A double-click on the results grid does the same as pressing the customer Save button.
        Call btnSave_customer_Click(sender, e)
    End Sub
#End Region


End Class
