-- jalraTix database (simplyTouch): the tables and columns the program's SQL uses.
-- Flags are int 0/1, amounts float, dates datetime, text nvarchar.

CREATE TABLE products (t_productID int IDENTITY(1,1) PRIMARY KEY,
  t_product nvarchar(255), t_product_long nvarchar(max), t_product_invoice nvarchar(max), t_supplier nvarchar(255),
  t_barcode nvarchar(100), t_line1 nvarchar(255), t_line2 nvarchar(255), t_category nvarchar(255), t_location nvarchar(255), t_picture nvarchar(255),
  t_stock int, t_notify int, t_ignoreStock int,
  t_Tax_c int, t_ExTax_c float, t_IncTax_c float, t_Tax_s int, t_ExTax_s float, t_IncTax_s float,
  t_Tax_h int, t_ExTax_h float, t_IncTax_h float, t_IncTax_hh float,
  t_itemCategory int, t_scale int, t_half float, isPizza int, t_initial_weight float, t_show int,
  t_sentToPrinter int, t_sentToPrinterBar int, t_sentToPrinterPizza int,
  t_sentToPrinter_a int, t_sentToPrinter_b int, t_sentToPrinter_c int, t_sentToPrinter_d int, t_sentToPrinter_e int,
  t_popupID int, doNotDiscount int, t_date datetime, lastUpdate datetime);
CREATE TABLE quickProducts (ID int IDENTITY(1,1) PRIMARY KEY, productID_1 int, description_1 nvarchar(255), picture_1 nvarchar(255), color_1 nvarchar(50), t_show_1 int, productID_2 int, description_2 nvarchar(255), picture_2 nvarchar(255), color_2 nvarchar(50), t_show_2 int, productID_3 int, description_3 nvarchar(255), picture_3 nvarchar(255), color_3 nvarchar(50), t_show_3 int, productID_4 int, description_4 nvarchar(255), picture_4 nvarchar(255), color_4 nvarchar(50), t_show_4 int, productID_5 int, description_5 nvarchar(255), picture_5 nvarchar(255), color_5 nvarchar(50), t_show_5 int, productID_6 int, description_6 nvarchar(255), picture_6 nvarchar(255), color_6 nvarchar(50), t_show_6 int, productID_7 int, description_7 nvarchar(255), picture_7 nvarchar(255), color_7 nvarchar(50), t_show_7 int, productID_8 int, description_8 nvarchar(255), picture_8 nvarchar(255), color_8 nvarchar(50), t_show_8 int, productID_9 int, description_9 nvarchar(255), picture_9 nvarchar(255), color_9 nvarchar(50), t_show_9 int, productID_10 int, description_10 nvarchar(255), picture_10 nvarchar(255), color_10 nvarchar(50), t_show_10 int, productID_11 int, description_11 nvarchar(255), picture_11 nvarchar(255), color_11 nvarchar(50), t_show_11 int, productID_12 int, description_12 nvarchar(255), picture_12 nvarchar(255), color_12 nvarchar(50), t_show_12 int, productID_13 int, description_13 nvarchar(255), picture_13 nvarchar(255), color_13 nvarchar(50), t_show_13 int, productID_14 int, description_14 nvarchar(255), picture_14 nvarchar(255), color_14 nvarchar(50), t_show_14 int, productID_15 int, description_15 nvarchar(255), picture_15 nvarchar(255), color_15 nvarchar(50), t_show_15 int, productID_16 int, description_16 nvarchar(255), picture_16 nvarchar(255), color_16 nvarchar(50), t_show_16 int, productID_17 int, description_17 nvarchar(255), picture_17 nvarchar(255), color_17 nvarchar(50), t_show_17 int, productID_18 int, description_18 nvarchar(255), picture_18 nvarchar(255), color_18 nvarchar(50), t_show_18 int, productID_19 int, description_19 nvarchar(255), picture_19 nvarchar(255), color_19 nvarchar(50), t_show_19 int, productID_20 int, description_20 nvarchar(255), picture_20 nvarchar(255), color_20 nvarchar(50), t_show_20 int, productID_21 int, description_21 nvarchar(255), picture_21 nvarchar(255), color_21 nvarchar(50), t_show_21 int, productID_22 int, description_22 nvarchar(255), picture_22 nvarchar(255), color_22 nvarchar(50), t_show_22 int, productID_23 int, description_23 nvarchar(255), picture_23 nvarchar(255), color_23 nvarchar(50), t_show_23 int, productID_24 int, description_24 nvarchar(255), picture_24 nvarchar(255), color_24 nvarchar(50), t_show_24 int);
CREATE TABLE quickCategories (ID int IDENTITY(1,1) PRIMARY KEY, category nvarchar(255), t_show int);
CREATE TABLE popups (ID int IDENTITY(1,1) PRIMARY KEY, t_popup nvarchar(255));
CREATE TABLE popupsCategory (ID int IDENTITY(1,1) PRIMARY KEY, t_popupID int, t_name nvarchar(255), t_loop int);
CREATE TABLE popupsSubCategory (ID int IDENTITY(1,1) PRIMARY KEY, t_productID int, t_popupCatID int, t_name nvarchar(255), t_color int, t_extra float);
CREATE TABLE appendItems (ID int IDENTITY(1,1) PRIMARY KEY, t_item nvarchar(255), t_cost float, t_show int, t_color int);
CREATE TABLE floorMap (ID int IDENTITY(1,1) PRIMARY KEY, tableNumber int, theX int, theY int, t_level int, t_style int);
CREATE TABLE tableRename (ID int IDENTITY(1,1) PRIMARY KEY, tableNumber int, tableName nvarchar(255));
CREATE TABLE pizzaSize (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE pizzaBase (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE pizzaToppings (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE pizzaAdditional (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE pizzaCondiments (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE productCustom (ID int IDENTITY(1,1) PRIMARY KEY, productID int, t_item nvarchar(255), t_itemCost float);
CREATE TABLE i_ingredients (ID int IDENTITY(1,1) PRIMARY KEY, t_price float, t_stock float, t_show int);
CREATE TABLE i_ingredient_items (ID int IDENTITY(1,1) PRIMARY KEY, t_itemID int, t_ingID int, t_usage float, t_show int);
CREATE TABLE i_ing_logs (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_productID int, t_qty int, t_ingID int,
  t_was float, t_used float, t_now float, t_cost float, t_date datetime);
CREATE TABLE staff (t_staffID int IDENTITY(1,1) PRIMARY KEY, t_name nvarchar(255), t_position nvarchar(255),
  t_admin int, t_default int, t_pass int, t_priority int, t_phone nvarchar(50),
  t_day int, t_month int, t_year int, t_cat int, t_sub_cat int, t_genius int, t_cat_2 int, t_sub_cat_2 int,
  t_from int, t_from_2 int, t_until int, t_until_2 int, t_wages float, t_show int);
CREATE TABLE customers (t_customerID int IDENTITY(1,1) PRIMARY KEY,
  t_salut nvarchar(50), t_name nvarchar(255), t_surname nvarchar(255), t_company nvarchar(255),
  t_phone nvarchar(50), t_mobile nvarchar(50), t_email nvarchar(255),
  t_add1_1 nvarchar(255), t_add2_1 nvarchar(255), t_add3_1 nvarchar(255), t_city_1 nvarchar(255),
  t_postcode_1 nvarchar(50), t_region_1 nvarchar(255), t_country_1 nvarchar(255),
  t_loyaltyID nvarchar(100), t_loyaltyDiscount float, t_account int, t_day int, t_month int, t_year int, t_show int);
CREATE TABLE customerLoyalty (ID int IDENTITY(1,1) PRIMARY KEY, t_customerID int, t_charge float, t_charge_how nvarchar(100),
  t_invoice int, t_total float, t_date datetime);
CREATE TABLE customerUsuals (ID int IDENTITY(1,1) PRIMARY KEY, customerID int, t_orderID int, t_name nvarchar(255), t_date datetime);
CREATE TABLE customerPoints (ID int IDENTITY(1,1) PRIMARY KEY, t_customerID int, t_staffName nvarchar(255), t_value float, t_date datetime);
CREATE TABLE giftVouchers (ID int IDENTITY(1,1) PRIMARY KEY, t_voucherID nvarchar(100), t_name nvarchar(255),
  t_value float, t_expires int, t_date datetime, t_staffID int, t_phone nvarchar(50), t_from nvarchar(255), t_show int);
CREATE TABLE promotions (ID int IDENTITY(1,1) PRIMARY KEY, t_user int, t_every int, t_category nvarchar(255), t_date datetime, t_show int);
CREATE TABLE promotionLogs (ID int IDENTITY(1,1) PRIMARY KEY, t_promotionID int, t_user int, t_customerID int, t_item nvarchar(255), t_date datetime);
CREATE TABLE orders (t_orderID int IDENTITY(1,1) PRIMARY KEY, t_customerID int, t_customer nvarchar(255), t_date datetime,
  t_discount float, t_gst float, t_orderTotal float, t_given float, t_change float,
  t_staff int, t_staffString nvarchar(255), t_driver int,
  t_soldTo1 nvarchar(255), t_soldTo2 nvarchar(255), t_soldTo3 nvarchar(255),
  t_deliveredTo1 nvarchar(255), t_deliveredTo2 nvarchar(255), t_deliveredTo3 nvarchar(255),
  t_numberOfPeople int, t_orderNotes nvarchar(max), t_show int);
CREATE TABLE orderItems (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_productID int, t_dsca nvarchar(max),
  t_amta float, t_amtaIncGst float, t_copr float, t_qana float, t_tax int, t_itemCategory int, t_date datetime);
CREATE TABLE payments (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_paymentMethod nvarchar(100), t_paid float,
  t_voucherID nvarchar(100), t_date datetime);
CREATE TABLE reservations (ID int IDENTITY(1,1) PRIMARY KEY, t_staffID int, tableID int, t_year int, t_month int, t_day int,
  t_duration float, t_notes nvarchar(max), t_kitchenNotes nvarchar(max), t_date datetime, t_show int, isOnline int, t_isSeated int);
CREATE TABLE reservationContacts (ID int IDENTITY(1,1) PRIMARY KEY, reservationID int, t_name nvarchar(255),
  t_contact nvarchar(100), t_email nvarchar(255), t_covers int);
-- the code reads t_7 .. t_23_half; frmMain.25/28 build t_<hour> from the clock, so t_0 .. t_24 exist.
CREATE TABLE reservationTime (ID int IDENTITY(1,1) PRIMARY KEY, reservationID int, t_0 int, t_0_half int, t_1 int, t_1_half int, t_2 int, t_2_half int, t_3 int, t_3_half int, t_4 int, t_4_half int, t_5 int, t_5_half int, t_6 int, t_6_half int, t_7 int, t_7_half int, t_8 int, t_8_half int, t_9 int, t_9_half int, t_10 int, t_10_half int, t_11 int, t_11_half int, t_12 int, t_12_half int, t_13 int, t_13_half int, t_14 int, t_14_half int, t_15 int, t_15_half int, t_16 int, t_16_half int, t_17 int, t_17_half int, t_18 int, t_18_half int, t_19 int, t_19_half int, t_20 int, t_20_half int, t_21 int, t_21_half int, t_22 int, t_22_half int, t_23 int, t_23_half int, t_24 int, t_24_half int);

-- simplyTouchDAOImpl
CREATE TABLE errorLog (ID int IDENTITY(1,1) PRIMARY KEY, t_error nvarchar(max), t_date datetime);
-- one row, read by getOptions (also printer display flags, printer label names, other settings)
CREATE TABLE options (ID int IDENTITY(1,1) PRIMARY KEY,
  t_printerName nvarchar(255), t_sentToPrinterBar nvarchar(255), t_sentToPrinterPizza nvarchar(255), t_cashDrawer nvarchar(255),
  t_printerA nvarchar(255), t_printerB nvarchar(255), t_printerC nvarchar(255), t_printerD nvarchar(255), t_printerE nvarchar(255),
  alwaysPrint int, customerDisplay int, isPCEftpos int, isTyro int, outOfStockReminder int, reLogout int,
  staffDiscountNote int, stockReminder int,
  t_display1 int, t_display2 int, t_display3 int, t_display4 int, t_display5 int, t_display6 int, t_display7 int, t_display8 int,
  t_label1 nvarchar(255), t_label2 nvarchar(255), t_label3 nvarchar(255), t_label4 nvarchar(255),
  t_label5 nvarchar(255), t_label6 nvarchar(255), t_label7 nvarchar(255), t_label8 nvarchar(255),
  t_page_1 nvarchar(255), t_page_2 nvarchar(255), t_page_3 nvarchar(255), t_page_4 nvarchar(255), t_font int,
  t_inside nvarchar(255), t_outside nvarchar(255), t_upstairs nvarchar(255), t_downstairs nvarchar(255), t_orderOrTakeaway int);
-- one row, read by getInvoiceDetails
CREATE TABLE invoice (ID int IDENTITY(1,1) PRIMARY KEY, t_businessName nvarchar(255), t_abn nvarchar(100), t_address nvarchar(255), t_phone nvarchar(100));
CREATE TABLE scaleSettings (ID int IDENTITY(1,1) PRIMARY KEY, isActive int, t_port nvarchar(50));
-- t_day as VB Weekday (1 = Sunday), t_from/t_until as hhmm (1630 = 16:30)
CREATE TABLE happyHour (ID int IDENTITY(1,1) PRIMARY KEY, t_day int, t_from int, t_until int, t_show int);
CREATE TABLE till (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_paymentID int, t_staffID int, t_date datetime);
CREATE TABLE tillExpenses (ID int IDENTITY(1,1) PRIMARY KEY, t_staff nvarchar(255), t_notes nvarchar(max), t_total float, t_wages int, t_date datetime);
-- staffDAOImpl
CREATE TABLE clock (ID int IDENTITY(1,1) PRIMARY KEY, t_staffID int, t_name nvarchar(255), t_clockIn datetime, t_clockOut datetime);
-- kitchenDisplayDAOImpl
CREATE TABLE kitchenDisplay (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_kitchenID int, t_tableName nvarchar(255),
  t_orderItems nvarchar(max), t_staffName nvarchar(255), t_dateSent nvarchar(100), t_date datetime, t_show int);
-- deliveryAddressDAOImpl
CREATE TABLE deliveryAddress (ID int IDENTITY(1,1) PRIMARY KEY, t_address1 nvarchar(255), t_address2 nvarchar(255), t_address3 nvarchar(255));

-- Rows the program cannot start without: the options row (getOptions, read by startNewOrder on load)
-- and the invoice row (getInvoiceDetails; t_businessName is upper-cased at login).
INSERT INTO options (t_printerName, t_sentToPrinterBar, t_sentToPrinterPizza, t_cashDrawer, t_printerA, t_printerB, t_printerC, t_printerD, t_printerE,
  alwaysPrint, customerDisplay, isPCEftpos, isTyro, outOfStockReminder, reLogout, staffDiscountNote, stockReminder,
  t_display1, t_display2, t_display3, t_display4, t_display5, t_display6, t_display7, t_display8,
  t_label1, t_label2, t_label3, t_label4, t_label5, t_label6, t_label7, t_label8,
  t_page_1, t_page_2, t_page_3, t_page_4, t_font, t_inside, t_outside, t_upstairs, t_downstairs, t_orderOrTakeaway)
  VALUES (N'', N'', N'', N'', N'', N'', N'', N'', N'', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0,
  N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', N'', 10, N'', N'', N'', N'', 0);
INSERT INTO invoice (t_businessName, t_abn, t_address, t_phone) VALUES (N'', N'', N'', N'');

-- orderDAOImpl
-- t_isPrinted: 0 marks an online order not printed yet (searchUnprintedOrders); the program's own orders leave it null.
ALTER TABLE orders ADD t_isPrinted int;
-- every cart line of an order, course markers included, with its positions P1..P20 (the dockets' list)
CREATE TABLE orderItems_2 (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_productID int, t_dsca nvarchar(max),
  t_amta float, t_copr float, t_qana float, t_tax int, t_itemCategory int,
  P1 int, P2 int, P3 int, P4 int, P5 int, P6 int, P7 int, P8 int, P9 int, P10 int,
  P11 int, P12 int, P13 int, P14 int, P15 int, P16 int, P17 int, P18 int, P19 int, P20 int, t_date datetime);
CREATE TABLE kitchenMonitor (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_monitor int, t_text nvarchar(max), t_qty int, t_date datetime, t_show int);
CREATE TABLE awayLogs (ID int IDENTITY(1,1) PRIMARY KEY, t_staff nvarchar(255), t_message nvarchar(255), t_table nvarchar(255), t_date datetime);
CREATE TABLE orderTips (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_amount float, t_date datetime);
CREATE TABLE discountNotes (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_note nvarchar(max), t_date datetime);
CREATE TABLE tyroTransactions (ID int IDENTITY(1,1) PRIMARY KEY, t_amount float, t_status nvarchar(100), t_result nvarchar(100),
  t_auth_code nvarchar(100), t_trans_ref nvarchar(100), t_card_type nvarchar(100), t_gen_trans_id nvarchar(100), t_date datetime);
-- a table's bill printed (t_tableName "TABLE: 5")
CREATE TABLE printLogs (ID int IDENTITY(1,1) PRIMARY KEY, t_tableName nvarchar(255), t_date datetime);
CREATE TABLE rePrintTables (ID int IDENTITY(1,1) PRIMARY KEY, t_table nvarchar(255), t_count int, t_date datetime);
CREATE TABLE rePrintInvoices (ID int IDENTITY(1,1) PRIMARY KEY, t_rePrintID int, t_orderID int);
-- bar tabs on tables 101-150
CREATE TABLE tapDetails (ID int IDENTITY(1,1) PRIMARY KEY, t_tableNumber int, t_tapName nvarchar(255), t_tapNumber nvarchar(100), t_date datetime);
-- t_itemID is orderItems.ID; t_paidBy 0 Cash, 1 VISA, 2 MasterCard, 3 Amex, 4 Eftpos
CREATE TABLE partialPays (ID int IDENTITY(1,1) PRIMARY KEY, t_itemID int, t_paidBy int, t_date datetime);
CREATE TABLE deleteLogs (ID int IDENTITY(1,1) PRIMARY KEY, t_orderID int, t_reason nvarchar(max), t_date datetime);

-- Reservations: a tableRename row for each floor table 1-50, named by its number (getReservations joins it)
INSERT INTO tableRename (tableNumber, tableName) VALUES (1, N'1'), (2, N'2'), (3, N'3'), (4, N'4'), (5, N'5'), (6, N'6'), (7, N'7'), (8, N'8'), (9, N'9'), (10, N'10'), (11, N'11'), (12, N'12'), (13, N'13'), (14, N'14'), (15, N'15'), (16, N'16'), (17, N'17'), (18, N'18'), (19, N'19'), (20, N'20'), (21, N'21'), (22, N'22'), (23, N'23'), (24, N'24'), (25, N'25'), (26, N'26'), (27, N'27'), (28, N'28'), (29, N'29'), (30, N'30'), (31, N'31'), (32, N'32'), (33, N'33'), (34, N'34'), (35, N'35'), (36, N'36'), (37, N'37'), (38, N'38'), (39, N'39'), (40, N'40'), (41, N'41'), (42, N'42'), (43, N'43'), (44, N'44'), (45, N'45'), (46, N'46'), (47, N'47'), (48, N'48'), (49, N'49'), (50, N'50');
