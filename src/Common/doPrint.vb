' Prints receipts and kitchen dockets through Crystal Reports documents built from in-memory DTO
' lists. Callers fill the shared printReceipt_DTO list, then call printReceipt or
' printReceipt_Kitchen; both bind the whole list as the report's data source and copy text from
' its first item into formula fields. The kitchen path also resizes fonts based on the restaurant
' type, the business name and the target printer, then picks a printer name from the options
' settings. printTyroSignature and printToZebraPrinter take their data as arguments instead and
' skip the formula and font steps.
Imports jalraTix.DTO.Product
Imports jalraTix.DTO.Printing
Imports jalraTix.DAO.simplyTouchForTakeaway

Namespace Common
''' <summary>
''' Has only shared members, so printReceipt_DTO and errorDAO are process-wide. Neither print method
''' clears the list, so its contents stay until a caller replaces them.
''' </summary>
Public Class doPrint

#Region "Public Objects"
    ''' <summary>
    ''' Must hold at least one item before printReceipt runs, because Item(0) is read without a
    ''' count check. The kitchen method checks the count itself.
    ''' </summary>
    Public Shared printReceipt_DTO As List(Of printOrderSmallDTO) = New List(Of printOrderSmallDTO)
#End Region

    ''' <summary>
    ''' Used only by the kitchen path, to record a printing failure after the user has been warned.
    ''' </summary>
    Public Shared errorDAO As simplyTouchDAOImpl = New simplyTouchDAOImpl

    ''' <summary>
    ''' Binds the shared list to the small receipt report, fills three formula fields from the first
    ''' item, optionally hides the docket area, and sends the result to the report's default
    ''' printer. No Return statement runs, so the Integer result is always the default 0.
    ''' </summary>
    Public Shared Function printReceipt() As Integer
        Try
            ' Create an instant of the report
            Dim rptDoc As New printOrderSmall
            ' Associate the report data to DTO
            rptDoc.SetDataSource(printReceipt_DTO)

            Dim myText As CrystalDecisions.CrystalReports.Engine.TextObject = DirectCast(rptDoc.ReportDefinition.ReportObjects("txt7"), CrystalDecisions.CrystalReports.Engine.TextObject)
            ' Wraps the line text in single quotes so the formula is a string literal, doubling
            ' any embedded quote first. For example, Joe's becomes 'Joe''s'. Each occurrence of
            ' the four-character text \r\n is replaced by a closing quote, + chr(10) +, and a new
            ' opening quote, which splits the literal into lines.
            rptDoc.DataDefinition.FormulaFields(1).Text = "'" & printReceipt_DTO.Item(0).TheLineProperty.Replace("'", "''").Replace("\r\n", "' + chr(10) + '") & "'"
            Dim price As CrystalDecisions.CrystalReports.Engine.TextObject = DirectCast(rptDoc.ReportDefinition.ReportObjects("txt15"), CrystalDecisions.CrystalReports.Engine.TextObject)
            ' Formula field 0 carries the price column and follows the same quoting pattern as the
            ' line text.
            rptDoc.DataDefinition.FormulaFields(0).Text = "'" & printReceipt_DTO.Item(0).TheLinePriceProperty.Replace("\r\n", "' + chr(10) + '") & "'"
            Dim docket As CrystalDecisions.CrystalReports.Engine.FieldObject = DirectCast(rptDoc.ReportDefinition.ReportObjects("t_dockerOffer"), CrystalDecisions.CrystalReports.Engine.FieldObject)
            ' Formula field 2 carries the docket information and gets the same quote doubling and
            ' chr(10) splitting as the line text.
            rptDoc.DataDefinition.FormulaFields(2).Text = "'" & printReceipt_DTO.Item(0).t_docketInformationProperty.Replace("'", "''").Replace("\r\n", "' + chr(10) + '") & "'"

            ' A flag of 0 collapses the divider line and the docket field to zero size so that
            ' neither shows. Any other value leaves the layout unchanged.
            If printReceipt_DTO.Item(0).t_lineVisibleProperty = 0 Then
                Dim Line1 As CrystalDecisions.CrystalReports.Engine.LineObject = DirectCast(rptDoc.ReportDefinition.ReportObjects("Line1"), CrystalDecisions.CrystalReports.Engine.LineObject)
                Line1.Right = 0
                docket.Width = 0
            End If

            ' Prints one copy, not collated, with page bounds 0 and 2. Close and Dispose run only
            ' if printing did not throw.
            rptDoc.PrintToPrinter(1, False, 0, 2)
            rptDoc.Close()
            rptDoc.Dispose()
        Catch ex As Exception
            ' Any failure above, including an empty list, ends here. The message is shown in a
            ' modal dialog before anything else happens.
            frmInformation.lblInformation.Text = "It seems that Crystal Report isn't installed properly (Error: " & ex.Message & "." & vbCrLf & vbCrLf & "Click OK to download/install Crystal Report from the" & vbCrLf & "ELRODEX POS Systems website && fix this problem." & vbCrLf & vbCrLf & "(Exit Elrodex POS, restart after installation is complete!)"
            frmInformation.ShowDialog()

            ' Runs only after the dialog is dismissed. It hands the download address to the
            ' shell's default handler.
            Process.Start("http://www.elrodex.example/downloads/files/CRRedist2008_x86.msi")
        End Try
    End Function

    ''' <summary>
    ''' printerID selects the target printer, and 0 through 7 map to option fields. The shared list
    ''' is bound as the data source, and only the first item's line text becomes a formula.
    ''' </summary>
    Public Shared Function printReceipt_Kitchen(ByVal printerID As Integer) As Integer
        Try
            ' An empty list, or a first item whose line text is empty or Nothing, prints nothing
            ' and raises no error. VB string comparison treats Nothing as equal to "".
            If printReceipt_DTO.Count > 0 Then

                If printReceipt_DTO.Item(0).TheLineProperty <> "" Then
                    Dim rptDoc As New printOrderSmallKitchen
                    ' Associate the report data to DTO
                    rptDoc.SetDataSource(printReceipt_DTO)

                    ' The txt7 object is kept so that the font-resizing steps below can change its
                    ' size.
                    Dim myText As CrystalDecisions.CrystalReports.Engine.TextObject = DirectCast(rptDoc.ReportDefinition.ReportObjects("txt7"), CrystalDecisions.CrystalReports.Engine.TextObject)
                    rptDoc.DataDefinition.FormulaFields(1).Text = "'" & printReceipt_DTO.Item(0).TheLineProperty.Replace("'", "''").Replace("\r\n", "' + chr(10) + '") & "'"

                    Dim myDate As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim myTables As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim LineGap As CrystalDecisions.CrystalReports.Engine.FieldObject
                    Dim defaultLineGap As CrystalDecisions.CrystalReports.Engine.FieldObject
                    ' For restaurant type 3, the four report objects are fetched so they can be
                    ' enlarged together. If the business name matches neither case, no font
                    ' changes at all.
                    If Constants.restType = 3 Then

                        myTables = DirectCast(rptDoc.ReportDefinition.ReportObjects("ServerByProperty1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        defaultLineGap = DirectCast(rptDoc.ReportDefinition.ReportObjects("TnotesProperty1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        LineGap = DirectCast(rptDoc.ReportDefinition.ReportObjects("LineGapProperty1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        myDate = DirectCast(rptDoc.ReportDefinition.ReportObjects("TdateProperty1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        Dim theFontSize As Single = myText.Font.Size
                        ' The fixed step used when the name and printer match: a 10 pt font
                        ' becomes 15.5 pt.
                        theFontSize = theFontSize + 5.5
                        ' ToUpper makes the name match case-insensitive. The first matching branch
                        ' wins.
                        If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("VOLCANO") Then
                            If printerID = 2 Then
                                myText.ApplyFont(New Font(myText.Font.Name, theFontSize, FontStyle.Regular, myText.Font.Unit))
                                defaultLineGap.ApplyFont(New Font(defaultLineGap.Font.Name, theFontSize, FontStyle.Regular, defaultLineGap.Font.Unit))
                                LineGap.ApplyFont(New Font(LineGap.Font.Name, theFontSize, FontStyle.Regular, LineGap.Font.Unit))
                                myDate.ApplyFont(New Font(myDate.Font.Name, theFontSize, FontStyle.Regular, myDate.Font.Unit))
                            Else
                                Dim theFontSizea As Single = myText.Font.Size
                                ' The offset comes from the font setting relative to 12. A setting
                                ' of 15 adds 3, so 10 pt becomes 13 pt. A setting of 10 subtracts
                                ' 2, which shrinks the text.
                                Dim sizeAddition As Integer = Constants.otherSettings.t_fontProperty - 12
                                theFontSizea = theFontSizea + sizeAddition
                                myText.ApplyFont(New Font(myText.Font.Name, theFontSizea, FontStyle.Regular, myText.Font.Unit))
                            End If


                        ElseIf Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("DISTILLERY WOODFIRE") Then
                            ' This case enlarges the four objects only for printer 0, while the
                            ' earlier case does so only for printer 2. Every other printer gets
                            ' just the settings-based change to the main text.
                            If printerID = 0 Then
                                myText.ApplyFont(New Font(myText.Font.Name, theFontSize, FontStyle.Regular, myText.Font.Unit))
                                defaultLineGap.ApplyFont(New Font(defaultLineGap.Font.Name, theFontSize, FontStyle.Regular, defaultLineGap.Font.Unit))
                                LineGap.ApplyFont(New Font(LineGap.Font.Name, theFontSize, FontStyle.Regular, LineGap.Font.Unit))
                                myDate.ApplyFont(New Font(myDate.Font.Name, theFontSize, FontStyle.Regular, myDate.Font.Unit))
                            Else
                                Dim theFontSizea As Single = myText.Font.Size
                                Dim sizeAddition As Integer = Constants.otherSettings.t_fontProperty - 12
                                theFontSizea = theFontSizea + sizeAddition
                                myText.ApplyFont(New Font(myText.Font.Name, theFontSizea, FontStyle.Regular, myText.Font.Unit))
                            End If

                        End If

                    Else
                        ' Outside type 3, only the main text object is resized. Checks run in
                        ' order, so a name match here takes precedence over the font-setting rule
                        ' further down.
                        If Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("YOUNG MANDARIN") Then
                            Dim theFontSize As Single = myText.Font.Size
                            theFontSize = theFontSize + 6
                            ' Adds a flat 6 pt and keeps the current style, whereas the next two
                            ' branches force Regular or keep the style.
                            myText.ApplyFont(New Font(myText.Font.Name, theFontSize, myText.Font.Style, myText.Font.Unit))
                        ElseIf Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("VOLCANO") Or Constants.invoiceDTO.t_businessNameProperty.ToUpper().Contains("DISTILLERY WOODFIRE") Then
                            Dim theFontSize As Single = myText.Font.Size
                            Dim sizeAddition As Integer = Constants.otherSettings.t_fontProperty - 12
                            theFontSize = theFontSize + sizeAddition
                            myText.ApplyFont(New Font(myText.Font.Name, theFontSize, FontStyle.Regular, myText.Font.Unit))

                        ElseIf Constants.otherSettings.t_fontProperty > 12 Then
                            Dim theFontSize As Single = myText.Font.Size
                            Dim sizeAddition As Integer = Constants.otherSettings.t_fontProperty - 12
                            theFontSize = theFontSize + sizeAddition
                            myText.ApplyFont(New Font(myText.Font.Name, theFontSize, myText.Font.Style, myText.Font.Unit))
                        End If
                    End If


                    ' A configured value of NETWORK (in any case) or an empty value leaves the
                    ' report's own printer in place. IDs outside 0 to 7 also keep it.
                    If printerID = 0 Then
                        If UCase(Constants.optionsDTO.T_printerNameProperty) <> "NETWORK" And UCase(Constants.optionsDTO.T_printerNameProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_printerNameProperty
                        End If

                    ElseIf printerID = 1 Then
                        If UCase(Constants.optionsDTO.T_sentToPrinterBarProperty) <> "NETWORK" And UCase(Constants.optionsDTO.T_sentToPrinterBarProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_sentToPrinterBarProperty
                        End If

                    ElseIf printerID = 2 Then
                        If UCase(Constants.optionsDTO.T_sentToPrinterPizzaProperty) <> "NETWORK" And UCase(Constants.optionsDTO.T_sentToPrinterPizzaProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_sentToPrinterPizzaProperty
                        End If
                    ElseIf printerID = 3 Then
                        If UCase(Constants.optionsDTO.t_printerAProperty) <> "NETWORK" And UCase(Constants.optionsDTO.t_printerAProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerAProperty
                        End If

                    ElseIf printerID = 4 Then
                        If UCase(Constants.optionsDTO.t_printerBProperty) <> "NETWORK" And UCase(Constants.optionsDTO.t_printerBProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerBProperty
                        End If

                    ElseIf printerID = 5 Then
                        If UCase(Constants.optionsDTO.t_printerCProperty) <> "NETWORK" And UCase(Constants.optionsDTO.t_printerCProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerCProperty
                        End If

                    ElseIf printerID = 6 Then
                        If UCase(Constants.optionsDTO.t_printerDProperty) <> "NETWORK" And UCase(Constants.optionsDTO.t_printerDProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerDProperty
                        End If
                    ElseIf printerID = 7 Then
                        If UCase(Constants.optionsDTO.t_printerEProperty) <> "NETWORK" And UCase(Constants.optionsDTO.t_printerEProperty) <> "" Then
                            rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerEProperty
                        End If

                    End If

                    ' Uses the same print arguments as printReceipt, after the printer name and
                    ' fonts have been set.
                    rptDoc.PrintToPrinter(1, False, 0, 2)
                    rptDoc.Close()
                    rptDoc.Dispose()
                End If

            End If
        Catch ex As Exception
            ' Shows a blocking warning first, then tries to log. The message is built from fixed
            ' text only, and the exception detail goes only to the log.
            frmError.lblError.Text = "ERROR: A critical printing error has occured while trying to print." & vbCrLf & "Please confirm with Kitchen/Coffee or Bar to make sure your order was received" & vbCrLf & "and printed!" & vbCrLf & vbCrLf & "***** IMPORTANT - DO NOT IGNORE *****"
            frmError.ShowDialog()
            ' A failure while logging is caught and dropped, so this catch block cannot throw.
            Try
                errorDAO.insertError("KITCHEN PRINTING ERROR: " & ex.Message)
            Catch ex1 As Exception

            End Try

        End Try
    End Function

    ''' <summary>
    ''' Binds the given product list to the signature report and prints to that report's default
    ''' printer. No printer or font options are applied. Errors are caught and dropped, and the
    ''' result is always 0.
    ''' </summary>
    Public Shared Function printTyroSignature(ByVal theText As List(Of DTO.Cache.productsDTO)) As Integer
        Try

            ' Create an instant of the report
            Dim rptDoc As New tyroReceipt
            ' Associate the report data to DTO
            rptDoc.SetDataSource(theText)

            rptDoc.PrintToPrinter(1, False, 0, 2)
            rptDoc.Close()
            rptDoc.Dispose()
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Binds the given list rather than the shared one, then chooses a printer using the same 0 to
    ''' 7 mapping as the kitchen path. Any exception is caught and dropped.
    ''' </summary>
    Public Shared Function printToZebraPrinter(ByVal theList As List(Of printOrderSmallDTO), ByVal printerID As Integer) As Integer
        Try
            Dim rptDoc As New printToZebra
            rptDoc.SetDataSource(theList)

            ' Unlike the kitchen path, the option value is assigned as it is, with no NETWORK or
            ' empty check. An ID outside 0 to 7 keeps the report's printer.
            If printerID = 0 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_printerNameProperty
            ElseIf printerID = 1 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_sentToPrinterBarProperty
            ElseIf printerID = 2 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.T_sentToPrinterPizzaProperty
            ElseIf printerID = 3 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerAProperty
            ElseIf printerID = 4 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerBProperty
            ElseIf printerID = 5 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerCProperty
            ElseIf printerID = 6 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerDProperty
            ElseIf printerID = 7 Then
                rptDoc.PrintOptions.PrinterName = Constants.optionsDTO.t_printerEProperty
            End If

            ' Prints one copy, not collated, with page bounds 0 and 2. If printing throws, Close
            ' and Dispose are skipped and control goes straight to the empty catch.
            rptDoc.PrintToPrinter(1, False, 0, 2)
            rptDoc.Close()
            rptDoc.Dispose()

        Catch ex As Exception

        End Try
    End Function

End Class
End Namespace
