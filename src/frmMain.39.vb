' Handlers on the main form for per-line toggle buttons on the cart, the customize panel's price
' and long-description controls, and the delivery, pick-up and takeaway panel. Every click or
' radio handler first checks barcodeFlag, and when it is 1 it calls enterKeyPressed instead of
' doing its own work. Panels are hidden by moving them to (5000, 5000) and shown again at a
' position worked out from screenSize. The delivery flow runs showDeliveryProduct, then
' doLoadDelivery, which splits the form-level deliveryAdd1..3 fields into four text boxes and
' fills the staff list. Button105 then joins the boxes back into those fields, sets theDriver and
' hides the panel, while the radio handlers reshape the panel between the two steps.
Imports System.Management
Imports CrystalDecisions
Imports Tyro.Integ
Imports jalraTix.Common.Constants
Imports jalraTix.Common.mainFunctions


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Standard Priority"


    ''' <summary>
    ''' Toggles the P18 flag on the cart entry behind the selected grid row, and the button's colour
    ''' is the only record of its state: white means off. Cell 8 holds a 1-based position into
    ''' cartDTO, so a value of 3 updates cartDTO(2).
    ''' </summary>
    Private Sub btn_P18_Click(sender As System.Object, e As System.EventArgs) Handles btn_P18.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            ' Reading SelectedRows(0) throws when no row is selected, so the empty Try works only
            ' as a guard that leaves the handler before anything changes.
            Try
                If dgCart.SelectedRows(0) Is Nothing Then

                End If
            Catch ex As Exception
                Exit Sub
            End Try

            If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
                ' A white button sets the flag to 1 and turns gray, and any other colour sets it
                ' to 0 and turns white. Code that changes the selected row therefore has to
                ' recolour this button to match the new entry.
                If btn_P18.BackColor = Color.White Then
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property = 1
                    btn_P18.BackColor = Color.Gray
                Else
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P18_Property = 0
                    btn_P18.BackColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as btn_P18_Click, but for the P19 flag, using the same cell-8 index and colour
    ''' state.
    ''' </summary>
    Private Sub btn_P19_Click(sender As System.Object, e As System.EventArgs) Handles btn_P19.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Try
                If dgCart.SelectedRows(0) Is Nothing Then

                End If
            Catch ex As Exception
                Exit Sub
            End Try

            If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
                If btn_P19.BackColor = Color.White Then
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property = 1
                    btn_P19.BackColor = Color.Gray
                Else
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P19_Property = 0
                    btn_P19.BackColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as btn_P18_Click, but for the P20 flag.
    ''' </summary>
    Private Sub btn_P20_Click(sender As System.Object, e As System.EventArgs) Handles btn_P20.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Try
                If dgCart.SelectedRows(0) Is Nothing Then

                End If
            Catch ex As Exception
                Exit Sub
            End Try

            If dgCart.Rows.IndexOf(dgCart.SelectedRows(0)) > -1 Then
                If btn_P20.BackColor = Color.White Then
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property = 1
                    btn_P20.BackColor = Color.Gray
                Else
                    cartDTO(dgCart.SelectedRows(0).Cells(8).Value - 1).P20_Property = 0
                    btn_P20.BackColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only writes "0" into the price box. Whatever later reads that box decides what a zero price
    ''' means.
    ''' </summary>
    Private Sub btnFree_Click(sender As System.Object, e As System.EventArgs) Handles customize_btnFree.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            customize_t_sellingPrice.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Asks for the selling price on the modal on-screen keyboard, with the customize panel moved
    ''' off screen so the keyboard is not hidden behind it.
    ''' </summary>
    Private Sub customize_t_sellingPrice_Click(sender As System.Object, e As System.EventArgs) Handles customize_t_sellingPrice.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim _STR_temp As String = "SELLING PRICE:"
            Dim section_to_change As New TextBox


            section_to_change = customize_t_sellingPrice
            xPanel_Customize.Location = New Point(5000, 5000)

            frmKeyboard.theLabel = _STR_temp ' update string
            frmKeyboard.theText = ""
            frmKeyboard.ShowDialog()

            Dim x As Integer = 0
            Dim _dbl_temp As Double
            ' Input that CDbl cannot parse, for example "abc" or an empty string, sets x to 1 so
            ' the box keeps its old price. Input of "12.5" is written back as 12.5.
            Try
                _dbl_temp = CDbl(frmKeyboard.t_information.Text)
            Catch ex As Exception
                x = 1
            End Try

            If Not x = 1 Then
                section_to_change.Text = _dbl_temp
            End If

            ' Focusing the box and sending a Right key moves the caret past the selected text, so
            ' the next keystroke adds to the price instead of replacing it.
            section_to_change.Select()
            SendKeys.Send("{RIGHT}")
            ' Puts the panel back at screenSize / 2 - 408 across and 23 down. This is the same
            ' horizontal offset the delivery panel uses.
            xPanel_Customize.Location = New Size(screenSize / 2 - 408, 23)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the product cache by customize_t_productID and shows the first match's long text
    ''' through frmInformation using hideThenShow(1). An empty lookup shows nothing.
    ''' </summary>
    Private Sub lnkLong_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles customize_lnkLong.LinkClicked
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            Dim theProductDTO As New List(Of DTO.Cache.productsDTO)
            Dim productDAO As New DAO.Cache.cacheDAOImpl
            theProductDTO = productDAO.getProductCache(customize_t_productID)

            If theProductDTO.Count > 0 Then
                frmInformation.lblInformation.Text = theProductDTO(0).t_product_longProperty
                Call hideThenShow(1)
            End If
        End If
    End Sub
#End Region

#Region "Delivery Order"
    ''' <summary>
    ''' Sets showOptionPanel to 0, fills the delivery panel, shows it 63 down and hides the options,
    ''' change, bottom-right and main panels. The Open Till button is reset to its gray label so the
    ''' options toggle starts from its closed state.
    ''' </summary>
    Public Sub showDeliveryProduct()
        showOptionPanel = 0

        doLoadDelivery()
        xPanel_Delivery.Location = New Size(screenSize / 2 - 408, 63)

        btn_show_options.Text = "&Open Till"
        btn_show_options.BackColor = Color.Gray
        btn_show_options.ForeColor = Color.White
        xPanel_Options.Location = New Point(5000, 5000)
        xPanel_Change.Location = New Point(5000, 5000)
        pnlBottomRight.Visible = False

        xPanel_Main.Visible = False
    End Sub

    ''' <summary>
    ''' Undoes only the bottom-right panel, the delivery panel and the main panel. The options and
    ''' change panels stay off screen.
    ''' </summary>
    Sub DeliveryProduct_Hide()
        pnlBottomRight.Visible = True
        xPanel_Delivery.Location = New Point(5000, 5000)
        xPanel_Main.Visible = True
    End Sub

    ''' <summary>
    ''' Each GotFocus handler lights its own box blue, greys the other three and stores the box in
    ''' the form-level txt field. Each LostFocus handler only greys its own box.
    ''' </summary>
    Private Sub t_address1_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_address1_delivery.GotFocus
        t_address1_delivery.BackColor = Color.FromArgb(0, 173, 238)
        t_address1_delivery.SelectAll()

        t_address2_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address3_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address4_delivery.BackColor = Color.FromArgb(135, 135, 135)

        txt = t_address1_delivery
    End Sub

    Private Sub t_address1_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_address1_delivery.LostFocus
        t_address1_delivery.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_address2_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_address2_delivery.GotFocus
        t_address2_delivery.BackColor = Color.FromArgb(0, 173, 238)
        t_address2_delivery.SelectAll()

        t_address1_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address3_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address4_delivery.BackColor = Color.FromArgb(135, 135, 135)

        txt = t_address2_delivery
    End Sub

    Private Sub t_address2_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_address2_delivery.LostFocus
        t_address2_delivery.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_address3_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_address3_delivery.GotFocus
        t_address3_delivery.BackColor = Color.FromArgb(0, 173, 238)
        t_address3_delivery.SelectAll()

        t_address1_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address2_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address4_delivery.BackColor = Color.FromArgb(135, 135, 135)

        txt = t_address3_delivery
    End Sub

    Private Sub t_address3_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_address3_delivery.LostFocus
        t_address3_delivery.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Private Sub t_address4_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_address4_delivery.GotFocus
        t_address4_delivery.BackColor = Color.FromArgb(0, 173, 238)
        t_address4_delivery.SelectAll()

        t_address1_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address2_delivery.BackColor = Color.FromArgb(135, 135, 135)
        t_address3_delivery.BackColor = Color.FromArgb(135, 135, 135)

        txt = t_address4_delivery
    End Sub

    Private Sub t_address4_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_address4_delivery.LostFocus
        t_address4_delivery.BackColor = Color.FromArgb(135, 135, 135)
    End Sub

    Public Sub doLoadDelivery()
        Try
            If deliveryAdd1.Contains("- ") Then
                t_address1_delivery.Text = deliveryAdd1.Substring(0, deliveryAdd1.IndexOf("- "))
                t_address4_delivery.Text = deliveryAdd1.Substring(deliveryAdd1.IndexOf("- ") + 2,
                    deliveryAdd1.Length - (deliveryAdd1.IndexOf("- ") + 2))
            Else
                t_address1_delivery.Text = deliveryAdd1
                t_address4_delivery.Text = ""
            End If
        Catch ex As Exception

        End Try
        t_address2_delivery.Text = deliveryAdd2
        t_address3_delivery.Text = deliveryAdd3

        t_address1_delivery.Select()

        ' Lists every cached staff name except the signed-in one, compared without regard to case,
        ' and then appends the signed-in name last.
        cboStaff_delivery.Items.Clear()
        Dim theCacheDAO As New DAO.Cache.cacheDAOImpl
        Dim theStaffDTO As New List(Of DTO.Cache.staffDTO)
        theStaffDTO = theCacheDAO.getStaffCache

        For i As Integer = 0 To theStaffDTO.Count - 1
            If Not UCase(theStaffDTO(i).t_nameProperty) = theStaffName.ToUpper Then
                cboStaff_delivery.Items.Add(theStaffDTO(i).t_nameProperty)
            End If

        Next

        ' For car wash mode the third choice and two labels are renamed, and the driver controls
        ' are hidden.
        If isCarWash = 1 Then
            rd3_delivery.Text = "Car Wash"
            Label2_delivery.Text = "Make/M:"
            Label3_delivery.Text = "Rego:"

            lblDriver_delivery.Visible = False
            cboStaff_delivery.Visible = False
        End If

        cboStaff_delivery.Items.Add(theStaffName) ' add the driver so i can select a staff
        Try
            ' When the signed-in name is in the cache, the list holds exactly Count items, so
            ' Count - 1 selects that appended name. For example, 5 cached staff give 4 others plus
            ' the signed-in name, and index 4 selects it. When the name is not cached, the same
            ' index lands on the last cached staff member instead.
            cboStaff_delivery.SelectedIndex = theStaffDTO.Count - 1
        Catch ex As Exception
            cboStaff_delivery.SelectedIndex = 0
        End Try

        If invoiceDTO.t_businessNameProperty.ToUpper.Contains("JALMEDOR") Or invoiceDTO.t_businessNameProperty.ToUpper.Contains("HARBOUR LANTERN") Then
            rd4_delivery.Checked = True
            t_address1_delivery.Select()
        Else
            If otherSettings.t_orderOrTakeawayProperty = 1 Then
                rd4_delivery.Checked = True
                t_address1_delivery.Select()
            End If
        End If

    End Sub

    Private Sub Button105_Click(sender As System.Object, e As System.EventArgs) Handles Button105.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If t_address1_delivery.Text.Trim = "" And (Not t_address2_delivery.Text.Trim = "" Or Not t_address3_delivery.Text.Trim = "") Then
                frmInformation.lblInformation.Text = "First line must be entered in order to continue." + ControlChars.NewLine + "Otherwise, please delete line 2 and 3."
                Call hideThenShow(1)

            Else

                Try
                    If Not t_address4_delivery.Text.Trim = "" Then
                        If t_address1_delivery.Text.Trim = "" Then ' first line must be entered before entering the title
                            deliveryAdd1 = removeSpecialCharacters(t_address4_delivery.Text)
                        Else
                            deliveryAdd1 = removeSpecialCharacters(t_address1_delivery.Text) + "- " + removeSpecialCharacters(t_address4_delivery.Text)
                        End If
                    Else
                        deliveryAdd1 = removeSpecialCharacters(t_address1_delivery.Text)
                        If lblDesc.Text.Contains("TAKEAWAY") Then
                            lblDesc.Text = "T/A: " + deliveryAdd1
                        End If
                    End If
                Catch ex As Exception

                End Try

                deliveryAdd2 = removeSpecialCharacters(t_address2_delivery.Text)
                deliveryAdd3 = removeSpecialCharacters(t_address3_delivery.Text)

                t_address1_delivery.Text = "" ' clear the text in here for beginning of new transaction
                t_address2_delivery.Text = "" ' clear the text in here for beginning of new transaction
                t_address3_delivery.Text = "" ' clear the text in here for beginning of new transaction

                ' The driver is looked up by the displayed name only for a delivery. Otherwise
                ' theDriver keeps its earlier value.
                If rd3_delivery.Checked Then
                    Dim theStaffDAO As New DAO.Staff.staffDAOImpl
                    theDriver = theStaffDAO.getStaffID(cboStaff_delivery.Text)
                End If

                DeliveryProduct_Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel hides the panel without writing anything back, so deliveryAdd1..3 and theDriver keep
    ''' their earlier values.
    ''' </summary>
    Private Sub Button104_Click(sender As System.Object, e As System.EventArgs) Handles Button104.Click
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            DeliveryProduct_Hide()
        End If
    End Sub

    ''' <summary>
    ''' A radio group raises CheckedChanged on both the radio being cleared and the one being
    ''' checked. This handler is the only one that acts when cleared, hiding just the driver
    ''' controls, and the newly checked radio sets everything else.
    ''' </summary>
    Private Sub rd3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd3_delivery.CheckedChanged
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If rd3_delivery.Checked = True Then
                Label1_delivery.Visible = True
                Label2_delivery.Visible = True
                Label3_delivery.Visible = True
                t_address2_delivery.Visible = True
                t_address3_delivery.Visible = True
                t_address4_delivery.Visible = True
                cboStaff_delivery.Visible = True
                lblDriver_delivery.Visible = True

                ' Removes the "PICK UP" or "TAKEAWAY" marker rd2 or rd4 left, so it is not saved as
                ' a delivery address line.
                If t_address3_delivery.Text = "PICK UP" Or t_address3_delivery.Text = "TAKEAWAY" Then
                    t_address3_delivery.Text = ""
                End If

                t_address4_delivery.Select()
            Else
                cboStaff_delivery.Visible = False
                lblDriver_delivery.Visible = False
            End If

        End If
    End Sub

    Private Sub rd1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd1_delivery.CheckedChanged
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If rd1_delivery.Checked = True Then
                lbl1_delivery.Text = "Customer Name:"
                Label1_delivery.Visible = False
                Label2_delivery.Visible = False
                Label3_delivery.Visible = False
                t_address2_delivery.Visible = False
                t_address3_delivery.Visible = False
                t_address4_delivery.Visible = False

                t_address2_delivery.Text = ""
                t_address3_delivery.Text = ""

                t_address1_delivery.Select()
            End If
        End If

    End Sub

    Private Sub rd2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd2_delivery.CheckedChanged
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If rd2_delivery.Checked = True Then
                lbl1_delivery.Text = "Customer Name:"
                Label1_delivery.Visible = True
                Label2_delivery.Visible = False
                Label3_delivery.Visible = False
                t_address2_delivery.Visible = False
                t_address3_delivery.Visible = False
                t_address4_delivery.Visible = True

                t_address3_delivery.Text = "" ' one to one takeaway
                t_address3_delivery.Text = "PICK UP" ' one to one takeaway
                t_address4_delivery.Select()
            End If
        End If

    End Sub


    Private Sub rd4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd4_delivery.CheckedChanged
        If barcodeFlag = 1 Then
            enterKeyPressed()
        Else
            If rd4_delivery.Checked = True Then
                lbl1_delivery.Text = "Customer Name:"
                Label1_delivery.Visible = True
                Label2_delivery.Visible = False
                Label3_delivery.Visible = False
                t_address2_delivery.Visible = False
                t_address3_delivery.Visible = False
                t_address4_delivery.Visible = True

                t_address3_delivery.Text = ""
                t_address3_delivery.Text = "TAKEAWAY" ' one to one takeaway
                t_address4_delivery.Select()
            End If
        End If
    End Sub

#End Region

End Class
