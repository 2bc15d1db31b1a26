Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit

''' <summary>
''' The Shipping tab's jobs through Form1 as the program builds it, against the stand-ins (SQL
''' Server, the storefront import service, mail, UPS) started on free loopback ports in a fresh
''' folder, which is also the working folder, where the labels c:\VelroRia\&lt;order&gt;.gif land.
''' Run under Xvfb (xvfb-run -a).
''' </summary>
Public Class ShippingTests
    Implements IDisposable

    Private ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), "shiptests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly strStartFolder As String = Environment.CurrentDirectory
    Private ReadOnly sqlStandIn As SqlServer.SqlServerStandIn
    Private ReadOnly wsImport As Global.Storefront.ImportService
    Private ReadOnly smtpStandIn As Global.Smtp.SmtpServer
    Private ReadOnly upsStandIn As Global.Ups.UpsService
    Private ReadOnly frm As dataSync.Form1

    Public Sub New()

        Directory.CreateDirectory(Path.Combine(strFolder, "mail"))
        Environment.CurrentDirectory = strFolder
        sqlStandIn = New SqlServer.SqlServerStandIn(0, strFolder, _
            Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "sql"))
        sqlStandIn.Start()
        wsImport = New Global.Storefront.ImportService(FreePort(), Conn("AspDotNetStorefront"), "wsiuser@mail.example", "YOUR_WSI_PASSWORD")
        wsImport.Start()
        smtpStandIn = New Global.Smtp.SmtpServer(0, Path.Combine(strFolder, "mail"))
        smtpStandIn.Start()
        upsStandIn = New Global.Ups.UpsService(FreePort())
        upsStandIn.Start()

        Dim settings = dataSync.My.MySettings.Default
        settings("CallaNexConnectionString") = Conn("Callanex")
        settings("SFConnectionString") = Conn("AspDotNetStorefront")
        settings("MMConnectionString") = Conn("MiddleMan")
        settings("dataSync_ADN_AspDotNetStorefront_x0020_Import_x0020_WebService") = wsImport.Url
        settings("MailServerPort") = smtpStandIn.Port
        settings("UPSServer") = upsStandIn.Url & "ups.app/xml/ShipConfirm"

        ' Orders made in the storefront catalog: two new ones, one already shipped.
        AddOrder(1001, "ann.smith@mail.example", "Ann", "Smith", "42 Oak Avenue", "Building B", "Apt 3", "Madison", "WI", "53703", "UPS Ground|3.5 days", 2.5, 1)
        AddOrder(1002, "bob.jones@mail.example", "Bob", "Jones", "9 Elm Street", "", "", "Albany", "NY", "12207", "UPS 2nd Day Air", 0.4, 1)
        AddOrder(1003, "cy.lee@mail.example", "Cy", "Lee", "1 Pine Road", "", "", "Austin", "TX", "73301", "UPS Ground", 7, 0)
        Exec("AspDotNetStorefront", "INSERT INTO OrderItems (OrderNumber, OrderedProductName, Quantity, ChosenColor, ChosenSize, OrderedProductSKU) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", _
             1001, "Riding Gloves", 2, "Brown", "M", "100234")
        Exec("AspDotNetStorefront", "INSERT INTO OrderItems (OrderNumber, OrderedProductName, Quantity, ChosenColor, ChosenSize, OrderedProductSKU) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", _
             1001, "Saddle Pad", 1, "Navy", "Full", "100771")

        frm = dataSync.My.MyProject.Forms.Form1
        frm.Show()
        Application.DoEvents()

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        frm.Close()
        upsStandIn.Stop()
        smtpStandIn.Stop()
        wsImport.Stop()
        SqlConnection.ClearAllPools()
        sqlStandIn.Stop()
        Environment.CurrentDirectory = strStartFolder
        Directory.Delete(strFolder, True)

    End Sub

    <Fact>
    Public Sub GetNewOrdersListsTheNewOrdersNumbers()

        frm.btnGetNewOrders.PerformClick()

        Assert.Equal(New String() {"1001", "1002"}, frm.lbxNewOrders.Items.Cast(Of String).ToArray)

    End Sub

    <Fact>
    Public Sub SelectingAnOrderShowsItsDetailsAndItems()

        frm.btnGetNewOrders.PerformClick()
        frm.lbxNewOrders.SetSelected(0, True)

        Assert.Equal(New String() {"1001", "Ann Smith", "42 Oak Avenue Apt 3" & vbCrLf & "Building B", "Madison", "WI", "53703", _
                                   "ann.smith@mail.example", "UPS Ground|3.5 days"}, _
                     New String() {frm.Label17.Text, frm.Label18.Text, frm.Label19.Text, frm.Label20.Text, frm.Label21.Text, _
                                   frm.Label22.Text, frm.Label30.Text, frm.Label25.Text})
        Assert.Equal("2.5000", frm.Label34.Text)
        Assert.Equal(New String() {"Riding Gloves|2|Brown|M|100234", "Saddle Pad|1|Navy|Full|100771"}, _
                     frm.dgvOrderItems.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow) _
                         .Select(Function(row) String.Join("|", row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) cell.Value))).ToArray)

    End Sub

    <Fact>
    Public Sub ScheduleUpsShipmentEndsInTheLicenceRefusalForEachOrder()

        frm.btnGetNewOrders.PerformClick()
        frm.lbxNewOrders.SetSelected(0, True)
        frm.lbxNewOrders.SetSelected(1, True)
        frm.dtpShipDate.Checked = True

        ' Each order is refused on its own: the error shown, mailed to the alert address, logged.
        Assert.Equal({"Error", "Error"}, CloseDialogs(AddressOf frm.btnSchedFedExShipment.PerformClick).Select(Function(dlg) dlg.Text))
        Dim strMails As String() = Mails()
        Assert.Equal(2, strMails.Length)
        Assert.All(strMails, Sub(mail)
                              Assert.Contains("To: orders@store.example", mail)
                              Assert.Contains("No valid license found for Upsship", mail)
                          End Sub)
        Dim logged = Query("MiddleMan", "SELECT ErrorMsg FROM ErrorLog")
        Assert.Equal(2, logged.Length)
        Assert.All(logged, Sub(msg) Assert.StartsWith("nsoftware.InShip.InShipLicenseException", msg))
        Assert.Equal({"1", "1"}, Query("AspDotNetStorefront", "SELECT IsNew FROM Orders WHERE OrderNumber < 1003 ORDER BY OrderNumber"))
        Assert.Empty(frm.lbxLabelsToPrint.Items)

    End Sub

    <Fact>
    Public Sub ScheduleUpsShipmentWithNoShipDateShowsTheCodesMessage()

        frm.btnGetNewOrders.PerformClick()
        frm.lbxNewOrders.SetSelected(0, True)

        ' The form opens with no ship date chosen.
        Assert.Equal("Ship Date Selection", CloseDialogs(AddressOf frm.btnSchedFedExShipment.PerformClick).Single.Text)
        Assert.Empty(Mails())
        Assert.Empty(Query("MiddleMan", "SELECT ErrorMsg FROM ErrorLog"))

    End Sub

    <Fact>
    Public Sub AfterALabelTheCustomerIsMailedTheTrackingNumberAndTheLabelIsListed()

        Dim strTracking As String = ShipBehindTheLicenceCheck()

        Assert.StartsWith("1Z", strTracking)
        Assert.Equal("GIF8", Text.Encoding.ASCII.GetString(File.ReadAllBytes("c:\VelroRia\1001.gif"), 0, 4))
        Dim mail As String = Mails().Single(Function(m) m.Contains("To: ann.smith@mail.example"))
        Assert.Contains("Subject: Your order 1001 has shipped", mail)
        Assert.Contains("UPS tracking number: " & strTracking, mail)
        Assert.Equal({"1002"}, frm.lbxNewOrders.Items.Cast(Of String).ToArray)
        Assert.Equal({"1001"}, frm.lbxLabelsToPrint.Items.Cast(Of String).ToArray)

    End Sub

    <Fact>
    Public Sub LabelsToPrintAreShownPrintedAndDeleted()

        ShipBehindTheLicenceCheck()
        Dim strPdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Dim dtBefore As DateTime = DateTime.Now.AddSeconds(-1)

        frm.lbxLabelsToPrint.SelectedItem = "1001"
        Assert.IsType(Of PrintPreviewDialog)(CloseDialogs(AddressOf frm.btnViewPrintLabel.PerformClick).Single)
        ' The printer stand-in writes each job as a PDF.
        Dim swWait As Stopwatch = Stopwatch.StartNew
        While swWait.Elapsed.TotalSeconds < 30 AndAlso Not Directory.EnumerateFiles(strPdfFolder, "*.pdf") _
                  .Any(Function(pdf) File.GetLastWriteTime(pdf) > dtBefore)
            Threading.Thread.Sleep(250)
        End While
        Assert.True(swWait.Elapsed.TotalSeconds < 30, "no PDF of the label in " & strPdfFolder)

        frm.btnDeleteLabels.PerformClick()
        Assert.False(File.Exists("c:\VelroRia\1001.gif"))
        Assert.Empty(frm.lbxLabelsToPrint.Items)

    End Sub

    <Fact>
    Public Sub MarkOrderAsShippedMarksItInTheCatalogAndTakesItOffTheList()

        frm.btnGetNewOrders.PerformClick()
        frm.lbxNewOrders.SetSelected(0, True)
        frm.btnMarkOrderShipped.PerformClick()

        Assert.Equal({"1002"}, frm.lbxNewOrders.Items.Cast(Of String).ToArray)
        Dim shipped As String() = Query("AspDotNetStorefront", "SELECT IsNew, ReadyToShip, ShippedOn FROM Orders WHERE OrderNumber = 1001").Single.Split("|"c)
        Assert.Equal({"0", "1"}, shipped.Take(2).ToArray)
        Assert.NotEqual("", shipped(2))
        Assert.Equal("", frm.Label17.Text)

    End Sub

    <Fact>
    Public Sub RemoveFromOrdersListLeavesTheCatalogAsItWas()

        frm.btnGetNewOrders.PerformClick()
        frm.lbxNewOrders.SetSelected(1, True)
        frm.btnRemoveOrderFromList.PerformClick()

        Assert.Equal({"1001"}, frm.lbxNewOrders.Items.Cast(Of String).ToArray)
        Assert.Equal({"1|0|"}, Query("AspDotNetStorefront", "SELECT IsNew, ReadyToShip, ShippedOn FROM Orders WHERE OrderNumber = 1002"))

    End Sub

    ''' <summary>
    ''' Books order 1001 behind the licence check (SendThisUPS is refused at Upsship1.Reset): Upsship1
    ''' is given what SendThisUPS gives it and its engine gets the label; then what SendThisUPS
    ''' calls after a label is called as it calls it. Returns the tracking number.
    ''' </summary>
    Private Function ShipBehindTheLicenceCheck() As String

        frm.btnGetNewOrders.PerformClick()
        With frm.Upsship1
            .UPSAccount.Server = dataSync.My.MySettings.Default.UPSServer
            .UPSAccount.AccessKey = "YOUR_UPS_ACCESS_KEY"
            .UPSAccount.AccountNumber = "YOUR_UPS_ACCOUNT_NUMBER"
            .UPSAccount.UserId = "YOUR_UPS_USER_ID"
            .UPSAccount.Password = "YOUR_UPS_PASSWORD"
            .Packages.Add(New nsoftware.InShip.PackageDetail())
            .Packages(0).PackagingType = nsoftware.InShip.TPackagingTypes.ptYourPackaging
            .Packages(0).Reference = "77-1001"
            .Packages(0).Weight = "2.5"
            .Packages(0).ShippingLabelFile = "c:\VelroRia\1001.gif"
            .SenderContact.Company = "Sample Outfitters"
            .SenderContact.Phone = "5550100100"
            .SenderAddress.Address1 = "100 Main Street "
            .SenderAddress.City = "Springfield"
            .SenderAddress.State = "MS"
            .SenderAddress.ZipCode = "12345"
            .RecipientContact.FirstName = "Ann"
            .RecipientContact.LastName = "Smith"
            .RecipientContact.Company = "Ann Smith"
            .RecipientContact.Phone = "5557654321"
            .RecipientAddress.Address1 = "42 Oak Avenue Apt 3"
            .RecipientAddress.City = "Madison"
            .RecipientAddress.State = "WI"
            .RecipientAddress.ZipCode = "53703"
            .ServiceType = nsoftware.InShip.ServiceTypes.stUpsGround
            .LabelImageType = nsoftware.InShip.UpsshipLabelImageTypes.uitGIF
            .obj.a()
        End With

        Dim strTracking As String = frm.Upsship1.Packages(0).TrackingNumber
        CallForm("SendShipEmail", "ann.smith@mail.example", "1001", strTracking)
        CallForm("MoveToPrintList", "1001")
        Return strTracking

    End Function

    ''' <summary>
    ''' Runs a click whose job opens modal windows (message boxes, the print preview), closes each
    ''' as it opens and returns them.
    ''' </summary>
    Private Function CloseDialogs(ByVal click As Action) As Form()

        Dim dialogs As New List(Of Form)
        Using tmrClose As New Timer With {.Interval = 100}
            AddHandler tmrClose.Tick, _
                Sub()
                    For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot frm AndAlso f.Visible).ToArray
                        dialogs.Add(frmOpen)
                        frmOpen.Close()
                    Next
                End Sub
            tmrClose.Start()
            click()
        End Using
        Return dialogs.ToArray

    End Function

    Private Sub CallForm(ByVal strMember As String, ByVal ParamArray args As Object())
        GetType(dataSync.Form1).GetMethod(strMember, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, args)
    End Sub

    Private Sub AddOrder(ByVal intOrder As Integer, ByVal strEmail As String, ByVal strFirst As String, ByVal strLast As String, _
                         ByVal strAddress1 As String, ByVal strAddress2 As String, ByVal strSuite As String, ByVal strCity As String, _
                         ByVal strState As String, ByVal strZip As String, ByVal strMethod As String, ByVal decWeight As Decimal, ByVal intIsNew As Integer)
        Exec("AspDotNetStorefront", "INSERT INTO Orders (OrderNumber, CustomerID, Email, ShippingFirstName, ShippingLastName, ShippingCompany, " & _
             "ShippingAddress1, ShippingAddress2, ShippingSuite, ShippingCity, ShippingState, ShippingZip, ShippingCountry, ShippingMethod, " & _
             "ShippingPhone, OrderWeight, IsNew) VALUES (@p0, @p1, @p2, @p3, @p4, '', @p5, @p6, @p7, @p8, @p9, @p10, 'US', @p11, '5557654321', @p12, @p13)", _
             intOrder, intOrder - 924, strEmail, strFirst, strLast, strAddress1, strAddress2, strSuite, strCity, strState, strZip, strMethod, decWeight, intIsNew)
    End Sub

    Private Function Conn(ByVal strCatalog As String) As String
        Return "Data Source=127.0.0.1," & sqlStandIn.Port & ";Initial Catalog=" & strCatalog & ";User ID=sa;Password=sa"
    End Function

    Private Sub Exec(ByVal strCatalog As String, ByVal strSql As String, ByVal ParamArray values As Object())
        Using cn As New SqlConnection(Conn(strCatalog)), cmd As New SqlCommand(strSql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Each row's columns joined with "|".</summary>
    Private Function Query(ByVal strCatalog As String, ByVal strSql As String) As String()
        Dim rows As New List(Of String)
        Using cn As New SqlConnection(Conn(strCatalog)), cmd As New SqlCommand(strSql, cn)
            cn.Open()
            Using rdr As SqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, rdr.FieldCount).Select(Function(i) Convert.ToString(rdr(i)))))
                End While
            End Using
        End Using
        Return rows.ToArray
    End Function

    Private Function Mails() As String()
        Return Directory.GetFiles(Path.Combine(strFolder, "mail"), "*.eml").Select(Function(f) File.ReadAllText(f)).ToArray
    End Function

    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

End Class
