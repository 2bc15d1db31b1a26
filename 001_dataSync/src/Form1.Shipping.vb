' Lists the storefront's new orders, shows a chosen order's details, books a UPS shipment and
' label for each selected order, and manages the saved label files. Every storefront read and
' write goes through WSItoSQL as SQL wrapped in the import XML. The order number links the list
' entries, the SQL WHERE clauses and the label file names. Scheduling flows from GetListOrders,
' which gathers the selected orders into a DataTable, to SendThisUPS. For each order, SendThisUPS
' books the shipment, writes the tracking number back, emails the customer and moves the order to
' Labels To Print, where it can be printed or deleted.
Imports System.Xml
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports nsoftware.InShip


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one DataTable row per selected order from the storefront's Orders table, then hands
    ''' the whole table to SendThisUPS. If any query or parse fails, the exception leaves before
    ''' SendThisUPS runs, so no order is shipped.
    ''' </summary>
    Private Sub GetListOrders()
        Dim rowcounter As Integer = 0
        'first create clear data table
        Dim dst As New DataTable()
        ' Column names match the lower-case child elements of each reply row, which are read into
        ' them below.
        dst.Columns.Add("ordernumber")
        dst.Columns.Add("orderguid")
        dst.Columns.Add("customerid")
        dst.Columns.Add("email")
        dst.Columns.Add("shippinglastname")
        dst.Columns.Add("shippingfirstname")
        dst.Columns.Add("shippingcompany")
        dst.Columns.Add("shippingaddress1")
        dst.Columns.Add("shippingaddress2")
        dst.Columns.Add("shippingsuite")
        dst.Columns.Add("shippingcity")
        dst.Columns.Add("shippingstate")
        dst.Columns.Add("shippingzip")
        dst.Columns.Add("shippingcountry")
        dst.Columns.Add("shippingmethod")
        dst.Columns.Add("shippingphone")
        dst.Columns.Add("orderdate")
        dst.Columns.Add("orderweight")

        Dim ShippingCountry As String
        Dim shippingemail As String
        Dim shippingcity As String
        Dim shippingcompany As String
        Dim shippingaddress1 As String
        Dim shippingaddress2 As String
        Dim shippingsuite As String
        Dim shippingstate As String
        Dim shippingzip As String
        Dim shippingfirstname As String
        Dim shippinglastname As String
        Dim orderdate As String
        Dim customerid As String
        Dim ordernumber As String
        Dim orderguid As String
        Dim shippingphone As String
        Dim shippingweight As String
        Dim shippingmethod As String

        ' Each selected order number gets its own query. A number with no matching order returns
        ' no row element and adds nothing to the table.
        For Each selectedordernumber As String In lbxNewOrders.SelectedItems
            Dim GetTheOrders As String
            ' Single quotes are doubled before the number goes into the SQL literal, so O'1
            ' becomes 'O''1' and stays one string.
            GetTheOrders = "<AspDotNetStorefrontImport><Query Name='GetOrderNums' RowName='row'><SQL><![CDATA[select OrderNumber, OrderGUID, CustomerID, Email, ShippingLastName, ShippingFirstName, ShippingCompany, ShippingAddress1, ShippingAddress2, ShippingSuite, ShippingCity, ShippingState, ShippingZip, ShippingCountry, ShippingMethod, ShippingPhone, OrderDate, OrderWeight from Orders WHERE OrderNumber = '" & Replace(selectedordernumber.ToString, "'", "''") & "']]></SQL></Query></AspDotNetStorefrontImport>"

            Dim DBResults As String = ""
            DBResults = WSItoSQL(GetTheOrders)

            Dim sr As StringReader = New StringReader(DBResults)
            Dim xmlDoc As New XmlDocument()
            ' With no resolver, loading the reply cannot fetch external DTDs or entities.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(sr)

            ' Create an XmlNodeReader object.

            Dim xmlR As XmlNodeReader = New XmlNodeReader(xmlDoc)

            ' Loop through the XML file.

            While (xmlR.Read())
                ' Only element nodes are examined. Everything outside a row element is skipped as
                ' the reader walks the whole reply.
                Select Case xmlR.NodeType

                    Case XmlNodeType.Element
                        If xmlR.Name = "row" Then
                            dst.Rows.Add()
                            ' ReadToDescendant reaches the first column, and each later
                            ' ReadToNextSibling moves forward only. The reply's elements must
                            ' therefore come in this same order, which is the SELECT list order.
                            xmlR.ReadToDescendant("ordernumber")
                            ordernumber = xmlR.ReadString
                            ' rowcounter is not reset per order, so it always indexes the row just
                            ' added, even when several selected orders fill the one table.
                            dst.Rows(rowcounter).Item("ordernumber") = ordernumber
                            xmlR.ReadToNextSibling("orderguid")
                            orderguid = xmlR.ReadString
                            dst.Rows(rowcounter).Item("orderguid") = orderguid
                            xmlR.ReadToNextSibling("customerid")
                            customerid = xmlR.ReadString
                            dst.Rows(rowcounter).Item("customerid") = customerid
                            xmlR.ReadToNextSibling("email")
                            shippingemail = xmlR.ReadString
                            dst.Rows(rowcounter).Item("email") = shippingemail
                            xmlR.ReadToNextSibling("shippinglastname")
                            shippinglastname = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippinglastname") = shippinglastname
                            xmlR.ReadToNextSibling("shippingfirstname")
                            shippingfirstname = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingfirstname") = shippingfirstname
                            xmlR.ReadToNextSibling("shippingcompany")
                            shippingcompany = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingcompany") = shippingcompany
                            xmlR.ReadToNextSibling("shippingaddress1")
                            shippingaddress1 = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingaddress1") = shippingaddress1
                            xmlR.ReadToNextSibling("shippingaddress2")
                            shippingaddress2 = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingaddress2") = shippingaddress2
                            xmlR.ReadToNextSibling("shippingsuite")
                            shippingsuite = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingsuite") = shippingsuite
                            xmlR.ReadToNextSibling("shippingcity")
                            shippingcity = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingcity") = shippingcity
                            xmlR.ReadToNextSibling("shippingstate")
                            shippingstate = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingstate") = shippingstate
                            xmlR.ReadToNextSibling("shippingzip")
                            shippingzip = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingzip") = shippingzip
                            xmlR.ReadToNextSibling("shippingcountry")
                            ShippingCountry = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingcountry") = ShippingCountry
                            xmlR.ReadToNextSibling("shippingmethod")
                            shippingmethod = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingmethod") = shippingmethod
                            xmlR.ReadToNextSibling("shippingphone")
                            shippingphone = xmlR.ReadString
                            dst.Rows(rowcounter).Item("shippingphone") = shippingphone
                            xmlR.ReadToNextSibling("orderdate")
                            orderdate = xmlR.ReadString
                            dst.Rows(rowcounter).Item("orderdate") = orderdate
                            xmlR.ReadToNextSibling("orderweight")
                            shippingweight = xmlR.ReadString
                            dst.Rows(rowcounter).Item("orderweight") = shippingweight
                            ' Advances to the next table row. With orders 1001 and 1002 selected,
                            ' 1001 fills row 0 and 1002 fills row 1.
                            rowcounter = rowcounter + 1
                        End If

                End Select
            End While
        Next

        ' Ships all collected rows in one call, after every selected order has been read.
        SendThisUPS(dst)
    End Sub

    ''' <summary>
    ''' Books one UPS shipment per row, saves its GIF label and records the tracking number in the
    ''' storefront. Each row has its own Try, so a failure on one order reports and logs it and then
    ''' moves on to the next order.
    ''' </summary>
    Private Sub SendThisUPS(ByVal dt As DataTable)
        Dim dr As DataRow
        For Each dr In dt.Rows
            Try
                Dim ValidateUpsAddress As Boolean
                Dim WeightTotal As Decimal

                ' Shipping runs only while the ship-date picker's check box is ticked. Otherwise
                ' every row just shows the date message.
                If dtpShipDate.Checked = True Then

                    ' Reset runs for each row so that values set for the previous order do not
                    ' carry into this shipment.
                    Upsship1.Reset()
                    Upsship1.UPSAccount.Server = My.Settings.UPSServer
                    Upsship1.UPSAccount.AccessKey = "YOUR_UPS_ACCESS_KEY"
                    Upsship1.UPSAccount.AccountNumber = "YOUR_UPS_ACCOUNT_NUMBER"
                    Upsship1.UPSAccount.UserId = "YOUR_UPS_USER_ID"
                    Upsship1.UPSAccount.Password = "YOUR_UPS_PASSWORD"

                    ' One package per order; Item(0) below is that package.
                    Upsship1.Packages.Add(New nsoftware.InShip.PackageDetail())
                    Upsship1.Packages.Item(0).PackagingType = nsoftware.InShip.TPackagingTypes.ptYourPackaging
                    'Set Tracking Reference number to customer and order number
                    Upsship1.Packages.Item(0).Reference = dr("customerid") & "-" & dr("ordernumber")


                    ' A weight below 1 is raised to 1, so 0.4 ships as 1 while 2.5 passes through
                    ' unchanged.
                    If dr("orderweight") < 1 Then
                        WeightTotal = 1

                    Else
                        WeightTotal = dr("orderweight")

                    End If
                    Upsship1.Packages.Item(0).Weight = WeightTotal


                    Upsship1.SenderContact.FirstName = "Sample Outfitters"
                    Upsship1.SenderContact.Company = "Sample Outfitters"
                    Upsship1.SenderContact.Phone = "5550100100"

                    Upsship1.SenderAddress.Address1 = "100 Main Street "
                    Upsship1.SenderAddress.City = "Springfield"
                    Upsship1.SenderAddress.State = "MS"
                    Upsship1.SenderAddress.ZipCode = "12345"

                    Upsship1.RecipientContact.FirstName = dr("shippingfirstname")
                    Upsship1.RecipientContact.LastName = dr("shippinglastname")
                    ' Without a company, the recipient's name fills the company field, so Ann Lee
                    ' with no company becomes "Ann Lee".
                    If dr("shippingcompany") <> "" Then
                        Upsship1.RecipientContact.Company = dr("shippingcompany")
                    Else
                        Upsship1.RecipientContact.Company = dr("shippingfirstname") & " " & dr("shippinglastname")
                    End If


                    Upsship1.RecipientContact.Phone = dr("shippingphone")

                    ' The suite is appended to the first street line with a space, so "12 Oak St"
                    ' and "Apt 4" give "12 Oak St Apt 4". An empty suite leaves a trailing space.
                    Upsship1.RecipientAddress.Address1 = dr("shippingaddress1") & " " & dr("shippingsuite")
                    Upsship1.RecipientAddress.Address2 = dr("shippingaddress2")
                    Upsship1.RecipientAddress.City = dr("shippingcity")
                    Upsship1.RecipientAddress.State = dr("shippingstate")
                    Upsship1.RecipientAddress.ZipCode = dr("shippingzip")

                    ValidateUpsAddress = False
                    If ValidateUpsAddress = True Then
                        Upsship1.RecipientAddress.AddressFlags = 2
                    End If

                    Upsship1.Payor.PayorType = nsoftware.InShip.TPayorTypes.ptSender
                    Upsship1.Payor.AccountNumber = "YOUR_UPS_ACCOUNT_NUMBER"
                    Upsship1.Payor.ZipCode = "12345"

                    Dim Carrier() As String
                    Dim Selectedcarrier As String

                    ' Only the text before the first "|" picks the service. For a stored method
                    ' such as "UPS Ground|...", only "UPS Ground" is matched, and that same text
                    ' is later written to ShippedVIA.
                    Carrier = Split(dr("shippingmethod").ToString, "|")
                    Selectedcarrier = Carrier(0)


                    ' The service name must match one of these strings exactly, including case and
                    ' spacing.
                    Select Case Carrier(0)

                        Case "UPS Next Day Air"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUpsNextDayAir

                        Case "UPS 2nd Day Air"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUPS2ndDayAir

                        Case "UPS Ground"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUpsGround

                        Case "UPS 3-Day Select"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUPS3DaySelect

                        Case "UPS Next Day Air Saver"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUpsNextDayAirSaver

                        Case "UPS Next Day Air Early AM"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUPSNextDayAirEarlyAM

                        Case "UPS 2nd Day Air AM"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUPS2ndDayAirAM

                        Case "UPS 2nd Day Air"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUPS2ndDayAir

                        Case "UPS Saver"
                            Upsship1.ServiceType = nsoftware.InShip.ServiceTypes.stUpsSaver

                        ' An unknown or empty method books nothing for this order. Continue For
                        ' skips its label, storefront update, email and list move, and the loop
                        ' goes on with the next row.
                        Case Else
                            MsgBox("Shipping Option Not found...call Example Support")
                            Continue For
                    End Select


                    Upsship1.LabelImageType = nsoftware.InShip.UpsshipLabelImageTypes.uitGIF
                    ' The label file is named by the order number, which is how
                    ' btnViewPrintLabel_Click and btnDeleteLabels_Click find it again.
                    Upsship1.Packages.Item(0).ShippingLabelFile = "c:\VelroRia\" + dr("ordernumber") + ".gif"

                    ' The label is fetched before anything is written back. If this call throws,
                    ' the order stays new in the storefront and stays listed under New Orders.
                    Upsship1.GetShipmentLabels()

                    Dim Thetrack As String
                    Thetrack = Upsship1.Packages.Item(0).TrackingNumber

                    Dim posttrack As String

                    ' Records the tracking number, the current time (formatted by the local
                    ' culture), the service name and the shipped flags. Clearing IsNew keeps the
                    ' order out of the next Get New Orders list.
                    posttrack = "<AspDotNetStorefrontImport><Query Name='GetOrderNums' RowName='row'><SQL><![CDATA[Update Orders SET ShippingTrackingNumber = '" & Replace(Thetrack, "'", "''") & "', ShippedOn = '" & DateTime.Now & "', ShippedVIA = '" & Replace(Selectedcarrier, "'", "''") & "' , IsNew = '0', ReadyToShip = '1', IsPrinted = '1' WHERE OrderNumber = '" & Replace(dr("ordernumber").ToString, "'", "''") & "']]></SQL></Query></AspDotNetStorefrontImport>"
                    WSItoSQL(posttrack)

                    ' The customer is emailed only after the storefront update has returned, and
                    ' then the order moves to the print list.
                    SendShipEmail(dr("email"), dr("ordernumber"), Thetrack)
                    MoveToPrintList(dr("ordernumber"))

                Else
                    MsgBox("Please select a Date that is greater than or equal to today", , "Ship Date Selection")
                End If
            Catch ex As InShipException
                ' Shipping-library errors are shown, emailed to the store address and logged. The
                ' loop then continues with the next order.
                MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                SendEmail("orders@store.example", "orders@store.example", "CallaNex-To-AspDotNetStorefront error", "Could not connect with Fedex web services(see error-->) : " & ex.Message)
                LogError(ex.ToString)
            Catch ex As Exception
                ' Any other error for this row, such as a missing column value or a failed
                ' storefront update, is reported the same way.
                MsgBox("Could not connect with Fedex web services(see error-->) : " & ex.Message)
                SendEmail("orders@store.example", "orders@store.example", "CallaNex-To-AspDotNetStorefront error", "Could not connect with Fedex web services(see error-->) : " & ex.Message)
                LogError(ex.ToString)
            End Try

        Next

    End Sub

#Region "Shipping Orders"

    ''' <summary>
    ''' Sends a request to the storefront's import web service and returns its reply. The request
    ''' is SQL wrapped in XML (AspDotNetStorefrontImport/Query/SQL); the reply has one element per
    ''' row, named by the query's RowName, with a lower-case child per column. The service address
    ''' comes from the settings.
    ''' </summary>
    Private Function WSItoSQL(ByVal strXmlRequest As String) As String

        ' Each call creates a new service proxy and disposes it when the reply has been returned.
        Using wsImport As New ADN.AspDotNetStorefrontImportWebService
            Return wsImport.DoItUsernamePwd(wsiUserEmail, wsiPassword, strXmlRequest)
        End Using

    End Function

    ''' <summary>
    ''' Tells the customer that the order has shipped and gives the UPS tracking number.
    ''' </summary>
    Private Sub SendShipEmail(ByVal strEmail As String, ByVal strOrderNumber As String, ByVal strTrackingNumber As String)

        SendEmail(strEmail, FromMail, "Your order " & strOrderNumber & " has shipped", _
                  "Your order " & strOrderNumber & " has shipped by UPS." & vbCrLf & _
                  "UPS tracking number: " & strTrackingNumber)

    End Sub

    ''' <summary>
    ''' Moves a shipped order from New Orders to Labels To Print; its label is
    ''' c:\VelroRia\ordernumber.gif.
    ''' </summary>
    Private Sub MoveToPrintList(ByVal strOrderNumber As String)

        lbxNewOrders.Items.Remove(strOrderNumber)
        lbxLabelsToPrint.Items.Add(strOrderNumber)

    End Sub

    ''' <summary>
    ''' Shows an order in the Order Details box: recipient and package values, then its items in
    ''' the grid. Nothing (no order) leaves the box empty.
    ''' </summary>
    Private Sub ShowOrderDetails(ByVal strOrderNumber As String)

        ' Every value label is blanked and the item grid cleared before the lookup, so a failed or
        ' empty lookup never leaves the previous order's values showing.
        For Each lblValue As Label In New Label() {Label17, Label18, Label19, Label20, Label21, Label22, Label24, _
                                                    Label25, Label29, Label30, Label32, Label34}
            lblValue.Text = ""
        Next
        dgvOrderItems.Rows.Clear()
        If strOrderNumber Is Nothing Then Exit Sub

        Dim strOrderNum As String = Replace(strOrderNumber, "'", "''")
        Dim xmlOrder As New XmlDocument()
        xmlOrder.LoadXml(WSItoSQL("<AspDotNetStorefrontImport><Query Name='GetOrderDetails' RowName='row'><SQL><![CDATA[select OrderNumber, CustomerID, Email, ShippingLastName, ShippingFirstName, ShippingAddress1, ShippingAddress2, ShippingSuite, ShippingCity, ShippingState, ShippingZip, ShippingMethod, ShippingPhone, OrderDate, OrderWeight from Orders WHERE OrderNumber = '" & strOrderNum & "']]></SQL></Query></AspDotNetStorefrontImport>"))
        ' Only the first row is used. When the order number matches nothing, the box stays blank.
        Dim xmlRow As XmlNode = xmlOrder.SelectSingleNode("//row")
        If xmlRow Is Nothing Then Exit Sub

        ' Each indexer returns the first child with that name. If the reply lacks one, .InnerText
        ' throws, and the caller's Catch reports it.
        Label17.Text = xmlRow("ordernumber").InnerText
        Label18.Text = xmlRow("shippingfirstname").InnerText & " " & xmlRow("shippinglastname").InnerText
        ' The address takes two lines: street and suite as on the label, then the second line.
        Label19.Text = xmlRow("shippingaddress1").InnerText & " " & xmlRow("shippingsuite").InnerText & vbCrLf & xmlRow("shippingaddress2").InnerText
        Label20.Text = xmlRow("shippingcity").InnerText
        Label21.Text = xmlRow("shippingstate").InnerText
        Label22.Text = xmlRow("shippingzip").InnerText
        Label24.Text = xmlRow("customerid").InnerText
        Label29.Text = xmlRow("shippingphone").InnerText
        Label30.Text = xmlRow("email").InnerText
        Label25.Text = xmlRow("shippingmethod").InnerText
        Label32.Text = xmlRow("orderdate").InnerText
        Label34.Text = xmlRow("orderweight").InnerText

        Dim xmlItems As New XmlDocument()
        xmlItems.LoadXml(WSItoSQL("<AspDotNetStorefrontImport><Query Name='GetOrderItems' RowName='row'><SQL><![CDATA[select OrderedProductName, Quantity, ChosenColor, ChosenSize, OrderedProductSKU from OrderItems WHERE OrderNumber = '" & strOrderNum & "']]></SQL></Query></AspDotNetStorefrontImport>"))
        ' Each item row becomes one grid row with five cells: name, quantity, color, size, SKU.
        ' The grid's columns must be in that order.
        For Each xmlItem As XmlNode In xmlItems.SelectNodes("//row")
            dgvOrderItems.Rows.Add(xmlItem("orderedproductname").InnerText, xmlItem("quantity").InnerText, _
                                   xmlItem("chosencolor").InnerText, xmlItem("chosensize").InnerText, _
                                   xmlItem("orderedproductsku").InnerText)
        Next

    End Sub

    Private Sub btnGetNewOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewOrders.Click

        ' New orders are those the storefront still marks IsNew. Shipping an order clears the mark
        ' (SendThisUPS), so it is not listed again.
        Try
            Dim xmlOrders As New XmlDocument()
            ' The reply is loaded before the list is cleared, so a failed query leaves the
            ' previous list in place.
            xmlOrders.LoadXml(WSItoSQL("<AspDotNetStorefrontImport><Query Name='GetOrderNums' RowName='row'><SQL><![CDATA[select OrderNumber from Orders WHERE IsNew = 1 ORDER BY OrderNumber]]></SQL></Query></AspDotNetStorefrontImport>"))
            lbxNewOrders.Items.Clear()
            For Each xmlOrderNumber As XmlNode In xmlOrders.SelectNodes("//row/ordernumber")
                lbxNewOrders.Items.Add(xmlOrderNumber.InnerText)
            Next
        Catch ex As Exception
            MsgBox("Get New Orders: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

    Private Sub btnSchedFedExShipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedFedExShipment.Click

        ' Books a UPS shipment for every order selected under New Orders.
        Try
            GetListOrders()
        Catch ex As Exception
            MsgBox("Schedule UPS Shipment: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

    Private Sub btnMarkOrderShipped_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkOrderShipped.Click

        ' Marks the order shown as shipped without booking UPS, as SendThisUPS does after a
        ' shipment but with no tracking number or label, and takes it off New Orders.
        Dim strOrderNumber As String = lbxNewOrders.SelectedItem
        ' SelectedItem is the first selected order when several are selected. With none selected,
        ' nothing happens.
        If strOrderNumber Is Nothing Then Exit Sub
        Try
            ' The order leaves the list only after the update returns. If the update throws, it
            ' stays listed.
            WSItoSQL("<AspDotNetStorefrontImport><Query Name='MarkOrderShipped' RowName='row'><SQL><![CDATA[Update Orders SET ShippedOn = '" & DateTime.Now & "', IsNew = '0', ReadyToShip = '1' WHERE OrderNumber = '" & Replace(strOrderNumber, "'", "''") & "']]></SQL></Query></AspDotNetStorefrontImport>")
            lbxNewOrders.Items.Remove(strOrderNumber)
            ShowOrderDetails(Nothing)
        Catch ex As Exception
            MsgBox("Mark Order As Shipped: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

    Private Sub btnRemoveOrderFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveOrderFromList.Click

        ' Takes the order shown off New Orders only. The storefront still marks it new, so Get New
        ' Orders lists it again.
        If lbxNewOrders.SelectedItem Is Nothing Then Exit Sub
        lbxNewOrders.Items.Remove(lbxNewOrders.SelectedItem)
        ShowOrderDetails(Nothing)

    End Sub

    Private Sub lbxNewOrders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxNewOrders.SelectedIndexChanged

        ' New Orders allows several; the box shows the first of them.
        Try
            ' When the selection is emptied, SelectedItem is Nothing and the details box is
            ' blanked.
            ShowOrderDetails(lbxNewOrders.SelectedItem)
        Catch ex As Exception
            MsgBox("Order Details: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

    Private Sub btnViewPrintLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPrintLabel.Click

        ' Prints the selected order's label, as SendThisUPS saved it, and shows it in a print
        ' preview.
        If lbxLabelsToPrint.SelectedItem Is Nothing Then Exit Sub
        Try
            ' Image.FromFile keeps the file open until the image is disposed. The Using releases
            ' it, so Delete Labels can remove the file afterwards.
            Using imgLabel As Image = Image.FromFile("c:\VelroRia\" & lbxLabelsToPrint.SelectedItem & ".gif")
                Using prnLabel As New Printing.PrintDocument, dlgLabel As New PrintPreviewDialog
                    prnLabel.DocumentName = lbxLabelsToPrint.SelectedItem
                    ' The handler draws the label at its own size at the top-left of the margins.
                    ' Because HasMorePages is never set, each run prints one page.
                    AddHandler prnLabel.PrintPage, _
                        Sub(senderPage As Object, ePage As Printing.PrintPageEventArgs)
                            ePage.Graphics.DrawImage(imgLabel, ePage.MarginBounds.Location)
                        End Sub
                    ' The label is printed at once, and then the preview dialog runs the same
                    ' document again. imgLabel must stay undisposed until the dialog closes, which
                    ' the enclosing Using guarantees.
                    prnLabel.Print()
                    dlgLabel.Document = prnLabel
                    dlgLabel.ShowDialog()
                End Using
            End Using
        Catch ex As Exception
            MsgBox("View/Print This Label: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

    Private Sub btnDeleteLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLabels.Click

        ' Deletes the label files of the orders under Labels To Print and empties the list.
        For Each strOrderNumber As String In lbxLabelsToPrint.Items
            ' File.Delete does nothing when the file is already gone, so a label removed by hand
            ' does not stop the loop.
            File.Delete("c:\VelroRia\" & strOrderNumber & ".gif")
        Next
        ' The list is cleared after the loop, because removing items while For Each walks the
        ' collection would throw.
        lbxLabelsToPrint.Items.Clear()

    End Sub

#End Region

End Class
