Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The Data Sync tab's jobs through Form1 as the program builds it. Each test runs its own SQL
''' Server and mail stand-ins on free ports, points the settings at them, puts its data in the
''' catalogs, clicks the tab's buttons and reads the form, the catalogs and the stored mail.
''' </summary>
Public Class DataSyncTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance has its own temporary folder, named with a fresh GUID, and xUnit builds a new
    ''' instance for every test, so one test's database files, stored mail and images never reach
    ''' another's. Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly strDir As String = Path.Combine(Path.GetTempPath(), "dataSyncTests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly sqlServer As SqlServer.SqlServerStandIn
    Private ReadOnly smtpServer As Smtp.SmtpServer
    Private ReadOnly frm As dataSync.Form1

    ''' <summary>
    ''' The order matters. Both servers start first because their Port values, picked when 0 is
    ''' passed, go into the settings. The settings must be written before the form is fetched and
    ''' shown, because Load copies the connection strings into the form's connections.
    ''' </summary>
    Public Sub New()

        sqlServer = New SqlServer.SqlServerStandIn(0, Path.Combine(strDir, "sql"), _
                                                   Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "sql"))
        sqlServer.Start()
        smtpServer = New Smtp.SmtpServer(0, Path.Combine(strDir, "mail"))
        smtpServer.Start()
        ' All three settings point at the one server the test started, each at a different
        ' catalog.
        dataSync.My.MySettings.Default("CallaNexConnectionString") = Conn("Callanex")
        dataSync.My.MySettings.Default("SFConnectionString") = Conn("AspDotNetStorefront")
        dataSync.My.MySettings.Default("MMConnectionString") = Conn("MiddleMan")
        dataSync.My.MySettings.Default("MailServerPort") = smtpServer.Port

        ' This is the form's default instance, the same object the program runs as its main form.
        ' DoEvents lets the messages queued by Show run before any test clicks a button.
        frm = dataSync.My.MyProject.Forms.Form1
        frm.Show()
        frm.TabControl1.SelectedTab = frm.TabPage1
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The mail and SQL servers are stopped before their folders under strDir are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        ' Closing the form leaves its Timer1 running; unticked, its countdown stops.
        frm.cbxTimer.Checked = False
        frm.Close()
        smtpServer.Stop()
        sqlServer.Stop()
        Directory.Delete(strDir, True)

    End Sub

    ''' <summary>
    ''' Vendors 10 and 20 become manufacturers 1 and 2. The three header items, S100, M200 and M400,
    ''' become products 1 to 3. The sub items become only inventory rows, and their colors and sizes
    ''' are gathered onto their header's variant.
    ''' </summary>
    <Fact>
    Public Sub CompareDataCopiesVendorsProductsAndSubItemsThenUpdatesChangedProducts()

        AddVendor(10, "Acme Tees, Inc.")
        AddVendor(20, "Beta Hats")
        ' AddItem puts every item in department 100, so this mapping is what gives each product
        ' category 7 below.
        Exec("MiddleMan", "INSERT INTO CCCategoryToSFCategory (CategoryNo, CategoryID, CC_DeptNo) VALUES (@p0, @p1, @p2)", 1, 7, 100)
        ' The arguments are PLU, Item_No, ItemType, MatrixPLU, color, size, vendor, quantity and
        ' description. X300-GM names a header, X300, for which no row exists.
        AddItem("S100", "S100", "Standard", Nothing, Nothing, Nothing, 10, 12, "Plain Tee")
        AddItem("M200", "M200", "Matrix", Nothing, Nothing, Nothing, 20, 0, "Logo Hoodie")
        AddItem("M200-RS", "M200", "MatrixSub", "M200", "Red", "S", 20, 4, "Logo Hoodie Red S")
        AddItem("M200-BL", "M200", "MatrixSub", "M200", "Blue", "L", 20, 6, "Logo Hoodie Blue L")
        AddItem("M400", "M400", "Matrix", Nothing, Nothing, Nothing, 20, 0, "Trail Cap")
        AddItem("M400-GM", "M400", "MatrixSub", "M400", "Green", "M", 20, 7, "Trail Cap Green M")
        AddItem("X300-GM", "X300", "MatrixSub", "X300", "Green", "M", 10, 3, "Orphan Sock")

        ' PerformClick raises Click on this thread, so the whole compare has finished before the
        ' asserts run.
        frm.btnCompareData.PerformClick()

        Assert.Equal({"1|Acme Tees, Inc.|Acme-Tees-Inc", "2|Beta Hats|Beta-Hats"}, _
                     Rows("AspDotNetStorefront", "SELECT ManufacturerID, Name, SEName FROM Manufacturer ORDER BY ManufacturerID"))
        Assert.Equal({"1|Plain Tee", "2|Logo Hoodie", "3|Trail Cap"}, _
                     Rows("AspDotNetStorefront", "SELECT ProductID, Name FROM Product ORDER BY ProductID"))
        Assert.Equal({"1|1|7|1", "2|2|7|2", "3|2|7|3"}, _
                     Rows("AspDotNetStorefront", "SELECT pm.ProductID, pm.ManufacturerID, pc.CategoryID, pv.VariantID FROM ProductManufacturer AS pm " & _
                          "INNER JOIN ProductCategory AS pc ON pc.ProductID = pm.ProductID INNER JOIN ProductVariant AS pv ON pv.ProductID = pm.ProductID ORDER BY pm.ProductID"))
        Assert.Equal({"Red,Blue|S,L", "Green|M"}, _
                     Rows("AspDotNetStorefront", "SELECT Colors, Sizes FROM ProductVariant WHERE ProductID > 1 ORDER BY ProductID"))
        ' Each sub item is stocked under its own header's variant; the one with no header too, but
        ' under no variant.
        Assert.Equal({"2|Red|S|4|M200-RS", "2|Blue|L|6|M200-BL", "3|Green|M|7|M400-GM", "0|Green|M|3|X300-GM"}, _
                     Rows("AspDotNetStorefront", "SELECT VariantID, Color, Size, Quan, VendorFullSKU FROM Inventory ORDER BY InventoryID"))
        Assert.Equal({"10|1", "20|2"}, Rows("MiddleMan", "SELECT Vendor_No, ManufacturerID FROM CCVendorToSFManufacturer"))
        ' Sorting by PLU as text puts M200-BL before M200-RS. Header rows keep inventory id 0.
        ' X300-GM has no row here and appears in the grid instead.
        Assert.Equal({"M200|2|2|0", "M200-BL|2|2|2", "M200-RS|2|2|1", "M400|3|3|0", "M400-GM|3|3|3", "S100|1|1|0"}, _
                     Rows("MiddleMan", "SELECT CC_PLU, SF_ProductID, SF_ProdVariantID, SF_InventoryID FROM CCMenuItemToSFInventory ORDER BY CC_PLU"))
        Assert.Equal("Inventory Items not Imported", frm.lblDataGrid.Text)
        Assert.Equal({"X300-GM"}, GridColumn(0))
        ' The labels read 2 manufacturers, 3 products and 4 inventory rows inserted, and 6
        ' products updated. TransactionData stores the same counts in the order ManInsert,
        ' ProdInsert, ProdUpdate, InvInsert, which gives 2|3|6|4.
        Assert.Equal({"2", "3", "4", "6"}, {frm.lblManInsertQty.Text, frm.lblProdInsertQty.Text, frm.lblInvInsertQty.Text, frm.lblProdUpdateQty.Text})
        Assert.Matches("^\d\d:\d\d:\d\d$", frm.lblCompareDuration.Text)
        Assert.Equal("Data merge finished", frm.lblMergeStatus.Text)
        Assert.Equal({frm.lblCompareDuration.Text & "|2|3|6|4"}, _
                     Rows("MiddleMan", "SELECT CompareDuration, ManInsert, ProdInsert, ProdUpdate, InvInsert FROM TransactionData"))

        ' The next run takes only what changed since the run recorded above, and a new sub item with
        ' no header PLU is stocked under the header its Item_No names.
        AddItem("M400-GL", "M400", "MatrixSub", Nothing, "Green", "L", 20, 2, "Trail Cap Green L")
        ' GETDATE stamps S100 as changed now, after the first run, so the second run finds it.
        Exec("Callanex", "UPDATE MenuItem SET Description = @p0, Price = @p1, LastModified = GETDATE() WHERE PLU = @p2", "Plain Tee v2", 11.25, "S100")
        frm.btnCompareData.PerformClick()

        ' Nothing new is inserted as a manufacturer or product, and only the one changed product
        ' is updated: 1 here against 6 in the first run.
        Assert.Equal({"0", "0", "1"}, {frm.lblManInsertQty.Text, frm.lblProdInsertQty.Text, frm.lblProdUpdateQty.Text})
        ' Rows prints the price with the four decimal places the catalog returns, so 11.25 reads
        ' back as 11.2500.
        Assert.Equal({"Plain Tee v2|11.2500"}, _
                     Rows("AspDotNetStorefront", "SELECT p.Name, pv.Price FROM Product AS p INNER JOIN ProductVariant AS pv ON pv.ProductID = p.ProductID WHERE p.ProductID = 1"))
        ' Product 3 and variant 3 are the ones M400 and M400-GM received in the first run.
        Assert.Equal({"3|3"}, Rows("MiddleMan", "SELECT SF_ProductID, SF_ProdVariantID FROM CCMenuItemToSFInventory WHERE CC_PLU = 'M400-GL'"))
        Assert.Equal({"3"}, Rows("AspDotNetStorefront", "SELECT VariantID FROM Inventory WHERE VendorFullSKU = 'M400-GL'"))
        ' Still two manufacturers, so the vendors are not copied again. Two TransactionData rows,
        ' one for each run. An empty ErrorLog, so neither run failed.
        Assert.Equal(2, Rows("AspDotNetStorefront", "SELECT ManufacturerID FROM Manufacturer").Length)
        Assert.Equal(2, Rows("MiddleMan", "SELECT TransactionDataID FROM TransactionData").Length)
        Assert.Empty(Rows("MiddleMan", "SELECT ErrorMsg FROM ErrorLog"))

    End Sub

    <Fact>
    Public Sub FailingVendorRollsBackBothCatalogsLogsTheErrorAndMailsIt()

        ' Exec sends the Nothing name as NULL.
        AddVendor(40, "Delta Gloves")
        ' The storefront needs a manufacturer's name, so the second vendor fails.
        AddVendor(50, Nothing)

        frm.btnCompareData.PerformClick()

        ' The first vendor's manufacturer and mapping are gone too, so both catalogs' inserts are
        ' undone together when the second insert fails.
        Assert.Empty(Rows("AspDotNetStorefront", "SELECT Name FROM Manufacturer"))
        Assert.Empty(Rows("MiddleMan", "SELECT Vendor_No FROM CCVendorToSFManufacturer"))
        Dim strErrors = Rows("MiddleMan", "SELECT ErrorMsg FROM ErrorLog")
        Assert.Single(strErrors)
        Assert.Contains("Manufacturer.Name", strErrors(0))
        ' Assert.Single fails unless exactly one mail file was stored, and returns its path.
        Dim strMail = File.ReadAllText(Assert.Single(Directory.GetFiles(Path.Combine(strDir, "mail"))))
        Assert.Contains("Subject: CallaNex-To-AspDotNetStorefront error", strMail)
        Assert.Contains("Manufacturer Insert: ", strMail)

    End Sub

    <Fact>
    Public Sub RunAtIntervalsCountsDownAndRunsCompareDataWhenTheIntervalIsUp()

        AddVendor(10, "Acme Tees, Inc.")
        ' Index 0 is the 2-minute interval, which is 120 ticks of one second each.
        frm.cbxRefreshRate.SelectedIndex = 0
        frm.cbxTimer.Checked = True
        ' OnTick is protected on the Windows Forms Timer. Invoking it through reflection raises
        ' Tick at once, without waiting for the real interval.
        Dim onTick As MethodInfo = GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)

        ' Each tick counts one second of the 2 minutes chosen.
        onTick.Invoke(frm.Timer1, {EventArgs.Empty})
        ' The pattern accepts any value from 00:01:50 to 00:01:59 after one tick.
        Assert.Matches("^00:01:5\d$", frm.txtTimeLeft.Text)
        Assert.Empty(Rows("AspDotNetStorefront", "SELECT Name FROM Manufacturer"))

        ' Unticked and ticked again, the timer counts the whole interval afresh.
        frm.cbxTimer.Checked = False
        frm.cbxTimer.Checked = True
        ' Starting from a fresh 120-second count, 119 ticks leave one second, and nothing is
        ' copied yet. The 120th tick reaches 00:00:00 and runs the compare.
        For intTick = 1 To 119
            onTick.Invoke(frm.Timer1, {EventArgs.Empty})
        Next
        Assert.Empty(Rows("AspDotNetStorefront", "SELECT Name FROM Manufacturer"))
        onTick.Invoke(frm.Timer1, {EventArgs.Empty})
        Assert.Equal({"Acme Tees, Inc."}, Rows("AspDotNetStorefront", "SELECT Name FROM Manufacturer"))
        Assert.Equal("00:00:00", frm.txtTimeLeft.Text)
        Assert.Equal("Data merge finished", frm.lblMergeStatus.Text)

    End Sub

    <Fact>
    Public Sub PrintGridPrintsTheNotImportedGridUnderItsTitle()

        ' An eight-character hexadecimal PLU that is new on each run keeps a PDF left from an
        ' earlier run from matching.
        Dim strPLU As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        AddItem(strPLU, "X900", "MatrixSub", "X900", "Grey", "XL", 10, 1, "Unnamed item keyed at the till")
        frm.btnCompareData.PerformClick()
        Dim strPdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        ' Files written from two seconds before the click onward are read.
        Dim dtPrinted As DateTime = Now.AddSeconds(-2)

        frm.btnPrintGridView.PerformClick()

        ' The printer stand-in writes each job as a PDF in ~/PDF; the one with this run's item is ours.
        Dim strText As String = ""
        Dim swWait As Stopwatch = Stopwatch.StartNew
        ' The loop checks every half second for up to 60 seconds and stops early once a PDF
        ' holding the PLU is found. If time runs out, strText stays empty and the asserts below
        ' fail.
        While Not strText.Contains(strPLU) AndAlso swWait.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            If Directory.Exists(strPdfDir) Then
                For Each strPdf In Directory.GetFiles(strPdfDir, "*.pdf")
                    If File.GetLastWriteTime(strPdf) >= dtPrinted Then
                        Dim strPage As String = PdfText(strPdf)
                        If strPage.Contains(strPLU) Then strText = strPage
                    End If
                Next
            End If
        End While
        Assert.Contains(strPLU, strText)
        Assert.Contains("Menu Items Not Imported to AspDotNetStorefront: ", strText)
        ' Any whitespace may separate the headers, because pdftotext with -layout spaces the
        ' columns out to their printed positions.
        Assert.Matches("PLU\s+Description\s+Ext_Desc", strText)
        ' A cell too long for its column goes on under itself.
        Assert.Matches(strPLU & "\s+Unnamed item keyed at\s[^\n]*\n\s+the till", strText)

    End Sub

    <Fact>
    Public Sub MailingListShowsTheCustomersWhoMayBeMailed()

        ' The fields are first name, last name, email, OkToEmail and IsAdmin. Only the first and
        ' third customers have OkToEmail 1 and IsAdmin 0.
        For Each objCustomer In {({"Ann", "Lee", "ann@example.com", 1, 0}), ({"Bob", "Ray", "bob@example.com", 0, 0}), _
                                 ({"Cy", "Fox", "cy@example.com", 1, 0}), ({"Dee", "Admin", "dee@example.com", 1, 1})}
            ' A whole Object() passed to a ParamArray is taken as the array itself, so its five
            ' values become @p0 to @p4.
            Exec("AspDotNetStorefront", "INSERT INTO Customer (FirstName, LastName, Email, OkToEmail, IsAdmin) VALUES (@p0, @p1, @p2, @p3, @p4)", objCustomer)
        Next

        frm.btnMailingList.PerformClick()

        Assert.Equal("Mailing List", frm.lblDataGrid.Text)
        ' Column 2 of the grid holds the emails, and only the two customers who may be mailed
        ' appear.
        Assert.Equal({"ann@example.com", "cy@example.com"}, GridColumn(2))

    End Sub

    <Fact>
    Public Sub OldProductIDsAndMigratedImagesFollowTheProductsToTheirNewIDs()

        For Each strName In {"Tee", "Cap"}
            Exec("AspDotNetStorefront", "INSERT INTO Product (Name) VALUES (@p0)", strName)
        Next
        frm.btnGetOldProdID.Visible = True
        frm.btnGetOldProdID.PerformClick()

        ' NewProductID is NULL after the first button, which Rows prints as nothing at the end of
        ' each row.
        Assert.Equal({"Tee|1|", "Cap|2|"}, Rows("MiddleMan", "SELECT ProductName, OldProductID, NewProductID FROM SFImageLU ORDER BY OldProductID"))

        ' The products come into the storefront again, under new ids.
        Exec("AspDotNetStorefront", "DELETE FROM Product")
        For Each strName In {"Hat", "Cap", "Tee"}
            Exec("AspDotNetStorefront", "INSERT INTO Product (Name) VALUES (@p0)", strName)
        Next
        Dim strProducts = Rows("AspDotNetStorefront", "SELECT Name, ProductID FROM Product")
        Dim strNewIDs = {"Tee", "Cap"}.Select(Function(strName) strProducts.Single(Function(strRow) strRow.StartsWith(strName & "|")).Split("|"c)(1)).ToArray
        Dim strImages As String = Directory.CreateDirectory(Path.Combine(strDir, "images")).FullName
        File.WriteAllText(Path.Combine(strImages, "1.jpg"), "tee")
        File.WriteAllText(Path.Combine(strImages, "2.gif"), "cap")
        ' No old product has id 9, so 9.jpg keeps its name. The other two files take their
        ' product's new id, keep their extension and keep their contents.
        File.WriteAllText(Path.Combine(strImages, "9.jpg"), "gone")

        frm.btnMigrateImages.Visible = True
        ' The answering timer has to start before the click, because the click blocks while the
        ' folder dialog is open. The timer's Tick then runs on the dialog's own message loop.
        AnswerFolderDialogs(strImages)
        frm.btnMigrateImages.PerformClick()

        Assert.Equal({"Tee|1|" & strNewIDs(0), "Cap|2|" & strNewIDs(1)}, _
                     Rows("MiddleMan", "SELECT ProductName, OldProductID, NewProductID FROM SFImageLU ORDER BY OldProductID"))
        Assert.Equal({strNewIDs(1) & ".gif", strNewIDs(0) & ".jpg", "9.jpg"}, _
                     Directory.GetFiles(strImages).Select(Function(strFile) Path.GetFileName(strFile)).OrderBy(Function(strFile) strFile).ToArray)
        Assert.Equal("tee", File.ReadAllText(Path.Combine(strImages, strNewIDs(0) & ".jpg")))
        Assert.Equal("cap", File.ReadAllText(Path.Combine(strImages, strNewIDs(1) & ".gif")))

    End Sub

#Region "Helpers"

    Private Function Conn(ByVal strCatalog As String) As String

        ' SqlClient takes the port after a comma in Data Source, and every catalog is on the same
        ' server.
        Return "Data Source=127.0.0.1," & sqlServer.Port & ";Initial Catalog=" & strCatalog & ";User ID=sa;Password=sa"

    End Function

    ''' <summary>Runs one statement on a catalog; @p0, @p1, ... take the values in order.</summary>
    Private Sub Exec(ByVal strCatalog As String, ByVal strSql As String, ByVal ParamArray objValues() As Object)

        ' Values bind to @p0, @p1, ... by position. A Nothing value is sent as DBNull.Value, so it
        ' reaches the database as NULL.
        Using connExec As New SqlConnection(Conn(strCatalog)), cmdExec As New SqlCommand(strSql, connExec)
            For intValue = 0 To objValues.Length - 1
                cmdExec.Parameters.AddWithValue("@p" & intValue, If(objValues(intValue), DBNull.Value))
            Next
            connExec.Open()
            cmdExec.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>The rows of a query, each as its values joined by "|" (NULL as nothing).</summary>
    Private Function Rows(ByVal strCatalog As String, ByVal strSql As String) As String()

        Dim dtRows As New DataTable
        Using daRows As New SqlDataAdapter(strSql, Conn(strCatalog))
            daRows.Fill(dtRows)
        End Using
        ' Invariant culture keeps decimals written with a dot on any machine. DBNull converts to
        ' an empty string, so a NULL column shows as nothing between the bars.
        Return dtRows.Rows.Cast(Of DataRow).Select(Function(dr) String.Join("|", dr.ItemArray.Select(Function(obj) Convert.ToString(obj, Globalization.CultureInfo.InvariantCulture)))).ToArray

    End Function

    Private Sub AddVendor(ByVal intVendorNo As Integer, ByVal strName As String)

        Exec("Callanex", "INSERT INTO Vendors (Vendor_No, Vendor_Name, Vendor_City, UDFCheck1) VALUES (@p0, @p1, @p2, @p3)", intVendorNo, strName, "Springfield", True)

    End Sub

    ''' <summary>A web item at location 1 whose quantity on hand is all in Start; price 10, cost 4.</summary>
    Private Sub AddItem(ByVal strPLU As String, ByVal strItemNo As String, ByVal strItemType As String, ByVal strMatrixPLU As String, _
                        ByVal strColor As String, ByVal strSize As String, ByVal intVendor As Integer, ByVal intQty As Integer, ByVal strDescription As String)

        ' @p2 fills both Description and Ext_Desc, so the printed Ext_Desc column repeats the
        ' description. Every item uses the same fixed LastModified value.
        Exec("Callanex", "INSERT INTO MenuItem (PLU, LocationNo, Item_no, Dept, Description, Ext_Desc, Price, Price_4, Cost, Start, Recvd, Sold, Weight, " & _
             "ItemType, MatrixPLU, MatrixF1, MatrixF2, Primary_Vendor, WebAccessible, LastModified) " & _
             "VALUES (@p0, 1, @p1, 100, @p2, @p2, 10, 9, 4, @p3, 0, 0, 0.5, @p4, @p5, @p6, @p7, @p8, 1, @p9)", _
             strPLU, strItemNo, strDescription, intQty, strItemType, strMatrixPLU, strColor, strSize, intVendor, New DateTime(2024, 1, 1))

    End Sub

    ''' <summary>The values of one column of the form's grid, without the new row at its end.</summary>
    Private Function GridColumn(ByVal intColumn As Integer) As String()

        ' The cell's Value is read, not its formatted text, and the grid's empty new row is
        ' skipped.
        Return frm.dgvNotImported.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow) _
                  .Select(Function(row) Convert.ToString(row.Cells(intColumn).Value)).ToArray

    End Function

    ''' <summary>
    ''' Answers the folder dialogs the form will open, one after the other, with these folders: a
    ''' timer picks the folder and presses OK in each as it comes up.
    ''' </summary>
    Private Sub AnswerFolderDialogs(ByVal ParamArray strFolders() As String)

        ' The queue hands out folders in the order the dialogs appear. The timer checks the open
        ' forms every 200 milliseconds.
        Dim queFolders As New Queue(Of String)(strFolders)
        Dim tmrAnswer As New Timer With {.Interval = 200}
        AddHandler tmrAnswer.Tick, _
            Sub()
                For Each frmOpen As Form In Application.OpenForms
                    Dim btnOK As Button = FindButton(frmOpen, "OK")
                    ' The main form is skipped even if it has an OK button. Exit For answers at
                    ' most one dialog per tick, and the timer disposes itself once the queue is
                    ' empty.
                    If frmOpen IsNot frm AndAlso btnOK IsNot Nothing AndAlso queFolders.Count > 0 Then
                        ' The path is set on the form's own FolderBrowserDialog1 before OK is
                        ' pressed, so the form reads it as the chosen folder.
                        frm.FolderBrowserDialog1.SelectedPath = queFolders.Dequeue()
                        btnOK.PerformClick()
                        If queFolders.Count = 0 Then tmrAnswer.Dispose()
                        Exit For
                    End If
                Next
            End Sub
        tmrAnswer.Start()

    End Sub

    Private Function FindButton(ByVal ctlParent As Control, ByVal strText As String) As Button

        For Each ctl As Control In ctlParent.Controls
            ' The search goes depth-first through nested controls and returns the first match. "&"
            ' is stripped, so a button captioned "&OK" still matches "OK".
            If TypeOf ctl Is Button AndAlso ctl.Text.Replace("&", "") = strText Then Return ctl
            Dim btnFound As Button = FindButton(ctl, strText)
            If btnFound IsNot Nothing Then Return btnFound
        Next
        Return Nothing

    End Function

    Private Function PdfText(ByVal strPdf As String) As String

        Try
            ' -layout keeps the columns in their printed positions, and "-" sends the text to
            ' standard output. The path is quoted in case it contains spaces. The output is read
            ' to the end before WaitForExit, so a full pipe cannot stall the tool.
            Using prcText As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim strText As String = prcText.StandardOutput.ReadToEnd
                prcText.WaitForExit()
                Return strText
            End Using
        Catch ex As ComponentModel.Win32Exception
            ' If pdftotext cannot be started, the result is empty text, and the print test keeps
            ' polling until its time is up.
            Return ""
        End Try

    End Function

#End Region

End Class
