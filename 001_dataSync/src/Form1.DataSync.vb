Imports System.Data.SqlClient
Imports System.Configuration 'Used to create object to store DB connection in .config file
Imports System.IO
Imports System.Net.Mail 'Used for SMTP sending of email messages
Imports System.XML
Imports System.Web.HttpUtility
Imports System.Threading.Thread
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Web.Services3
Imports Microsoft.Web.Services3.Messaging
Imports dataSync.dataSyncUtilities
Imports nsoftware.InShip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The selected rate is multiplied by 1000, so 5 becomes 5000. This throws if no item is
        ' selected.
        intRefreshRate = (CInt(Me.cbxRefreshRate.SelectedItem.ToString) * 1000)

        lblLastExecuted.Text = "dataRebel just opened"

        ' The sync steps fill these DataSets. They are made once, so the not-imported table that
        ' InsertInventory adds on its first call stays for as long as the form is open.
        dsCCVendors = New DataSet
        dsGetCCHdrProducts = New DataSet
        dsGetCCSubProducts = New DataSet
        dsNotImported = New DataSet

        InitDBConnections()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If cbxTimer.Checked = True Then

            intTimeCount += 1

            ' With no text selected, SelectedText is empty and CInt would fail. Selecting all
            ' makes the typed rate readable.
            If cbxRefreshRate.SelectedText = "" Then
                cbxRefreshRate.SelectAll()

                txtTimeLeft.Text = intTimeCount

            End If
            ' The tick count is compared with minutes times 60, so each tick counts as one second.
            ' A rate of 5 fires after 300 ticks.
            If intTimeCount >= (CInt(cbxRefreshRate.SelectedText) * 60) Then

                If cbxTimer.Checked = True Then

                    ' CompareData runs on the UI thread, so the form does not respond until it
                    ' returns.
                    StatusObjects("Start")

                    CompareData()

                    StatusObjects("Finish")

                    ' The count and start time are reset after the run, so the next countdown
                    ' starts from the full interval.
                    intTimeCount = 0
                    dtTimerStart = Now
                    txtTimeLeft.Text = "00:00:00"

                End If
            Else

                ' Time left is the chosen interval minus time elapsed since dtTimerStart. With 5
                ' minutes and 90 seconds elapsed, this shows 3:30.
                Dim tsDuration = TimeSpan.FromMinutes(cbxRefreshRate.SelectedItem).Subtract(Now.Subtract(dtTimerStart))

                Dim strHours = FixTimeVal(tsDuration.Hours.ToString)
                Dim strMinutes = FixTimeVal(tsDuration.Minutes.ToString)
                Dim strSeconds = FixTimeVal(tsDuration.Seconds.ToString)

                txtTimeLeft.Text = strHours & ":" & strMinutes & ":" & strSeconds
                ' Forces a repaint so the countdown shows each second while other work runs.
                txtTimeLeft.Refresh()

            End If

        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        intRefreshRate = (CInt(Me.cbxRefreshRate.SelectedItem.ToString) * 1000)

    End Sub

    Private Sub btnPrintGridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintGridView.Click

        PrintDGV.Print_DataGridView(dgvNotImported, _
                                    "Menu Items Not Imported to " & _
                                    "AspDotNetStorefront: " & Now)

    End Sub

    Private Sub btnCompareData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompareData.Click

        StatusObjects("Start")

        CompareData()

        StatusObjects("Finish")

    End Sub

    Private Sub btnGetOldProdID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetOldProdID.Click

        InitDBConnections()

        GetOldProdID()

    End Sub

    Private Sub btnMigrateImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMigrateImages.Click

        InitDBConnections()

        ' Product image IDs are updated before the images are migrated.
        UpdateSFImageNewProductID()
        MigrateImages()

    End Sub

    Private Sub btnMailingList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMailingList.Click

        GetMailingList()

    End Sub

    Private Sub cbxTimer_CheckedChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cbxTimer.CheckedChanged

        If cbxTimer.Checked Then

            Timer1.Start()
            ' Resetting the start time makes the displayed countdown begin from the full interval.
            dtTimerStart = Now
            intTimeCount = 0

        Else
            Timer1.Stop()

        End If

    End Sub

    Private Sub cbxRefreshRate_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cbxRefreshRate.SelectedIndexChanged

        ' The timer starts even when cbxTimer is unchecked. Ticks do nothing unless it is checked.
        Timer1.Start()
        dtTimerStart = Now
        intTimeCount = 0

    End Sub

    ''' <summary> Inserts Vendors from CallaNex to AspDotNetStorefront Database </summary>
    ''' <remarks> This is all happening on form 1 </remarks>
    Private Function InsertVendors() As Boolean

        Dim bRollback As Boolean
        Dim SFtrans As SqlTransaction
        Dim MMtrans As SqlTransaction
        Dim drCost As DataRow

        '*** CALLANEX MANUFACTURERS (VENDORS) ***
        '*** CALLANEX MANUFACTURERS TO ASPDOTNETSTOREFRONT MANUFACTURERS ***
        ' Fill appends, so the vendors of an earlier run are cleared first.
        dsCCVendors.Clear()
        daGetCCVendors.Fill(dsCCVendors)
        ' This holds the number of vendor rows read, set before any insert runs. It does not
        ' change if the batch is rolled back.
        intManufacturerInsert = dsCCVendors.Tables(0).Rows.Count

        Try

            dbConnSF.Open()
            dbConnMM.Open()
            SFtrans = dbConnSF.BeginTransaction
            MMtrans = dbConnMM.BeginTransaction

            'Loop through each manufacturer 
            'Insert what is needed to AspDotNetStorefront Database
            'Insert vendor_no and returned manufacturerID into this Database
            For Each drCost In dsCCVendors.Tables(0).Rows

                'ASPDOTNETSTOREFRONT DATABASE
                SFManufacturerInsCmd.Parameters("@Name").Value = drCost.Item("Vendor_Name")
                SFManufacturerInsCmd.Parameters("@SEName").Value = drCost.Item("SEName")
                SFManufacturerInsCmd.Parameters("@SEKeywords").Value = drCost.Item("Vendor_Name")
                SFManufacturerInsCmd.Parameters("@Address1").Value = drCost.Item("Vendor_Street")
                SFManufacturerInsCmd.Parameters("@City").Value = drCost.Item("Vendor_City")
                SFManufacturerInsCmd.Parameters("@State").Value = drCost.Item("Vendor_State")
                SFManufacturerInsCmd.Parameters("@ZipCode").Value = drCost.Item("Vendor_Zip")
                SFManufacturerInsCmd.Parameters("@Country").Value = drCost.Item("VendorCountry")
                SFManufacturerInsCmd.Parameters("@Phone").Value = drCost.Item("PhoneNo")
                SFManufacturerInsCmd.Parameters("@Fax").Value = drCost.Item("FaxNo")
                ' A null UDFCheck1 is sent as 0, so the manufacturer is added unpublished.
                If drCost.Item("UDFCheck1") Is System.DBNull.Value Then
                    SFManufacturerInsCmd.Parameters("@Published").Value = 0
                Else
                    SFManufacturerInsCmd.Parameters("@Published").Value = drCost.Item("UDFCheck1")
                End If
                SFManufacturerInsCmd.Parameters("@Email").Value = drCost.Item("Email_Add")
                SFManufacturerInsCmd.Transaction = SFtrans
                SFManufacturerInsCmd.ExecuteNonQuery()

                'MERGEMOREEACH TEMP DATABASE
                MMManufacturerInsCmd.Parameters("@Vendor_No").Value = drCost.Item("Vendor_No")
                ' The storefront insert must run first. The ManufacturerID it returns is stored
                ' against Vendor_No in the temp database to link the two records.
                MMManufacturerInsCmd.Parameters("@ManufacturerID").Value = SFManufacturerInsCmd.Parameters("@RETURN_VALUE").Value

                MMManufacturerInsCmd.Transaction = MMtrans
                MMManufacturerInsCmd.ExecuteNonQuery()

            Next

            ' Despite its name, True here means commit. It is reached only after every row
            ' succeeded, so one failure rolls back the whole batch in both databases.
            bRollback = True

        Catch ex As Exception

            SendEmail("alerts@shop.example", "alerts@shop.example", "CallaNex-To-AspDotNetStorefront error", "Manufacturer Insert: " & ex.Message)
            LogError(ex.ToString)
            bRollback = False

        Finally

            ' The two transactions sit on separate connections and are committed one after the
            ' other, not as a single unit.
            If bRollback = True Then
                SFtrans.Commit()
                MMtrans.Commit()
            Else
                If SFtrans IsNot Nothing Then SFtrans.Rollback()
                If MMtrans IsNot Nothing Then MMtrans.Rollback()
            End If
            ' The connections are disposed here, so other actions call InitDBConnections before
            ' they use them.
            dbConnSF.Close()
            dbConnSF.Dispose()
            If SFtrans IsNot Nothing Then SFtrans.Dispose()
            dbConnMM.Close()
            dbConnMM.Dispose()
            If MMtrans IsNot Nothing Then MMtrans.Dispose()

        End Try

        If bRollback = True Then
            Return True
        Else
            Return False
        End If

    End Function

#Region "Data Sync"

    ''' <summary>
    ''' Runs one sync: vendors, products and inventory items not yet in the storefront are
    ''' inserted, then the products changed since the last run are updated. Each step commits or
    ''' rolls back on its own. The counts and durations are shown on the form and the run is
    ''' recorded in TransactionData, whose latest CreatedOn is the next run's "last executed".
    ''' </summary>
    Private Sub CompareData()

        ' The counters are set back to zero so that the totals shown are this run's only.
        intCategoryInsert = 0
        intCategoryUpdate = 0
        intCategoryDelete = 0
        intManufacturerInsert = 0
        intManufacturerUpdate = 0
        intManufacturerDelete = 0
        intProductsInsert = 0
        intProductsUpdate = 0
        intProductsDelete = 0
        intInventoryInsert = 0
        intInventoryUpdate = 0
        intInventoryDelete = 0

        dtCompareStart = Now
        InitDBConnections()

        ' UpdateProducts takes the items modified since the last recorded run. With no run
        ' recorded yet, the earliest date SQL Server's datetime holds (1/1/1753) is used, so every
        ' item counts as modified.
        dtLastExecuted = SqlTypes.SqlDateTime.MinValue.Value
        Try
            dbConnMM.Open()
            Dim objLastTran As Object = GetLastTransactionSelCmd.ExecuteScalar()
            If Not objLastTran Is Nothing AndAlso Not objLastTran Is DBNull.Value Then
                dtLastExecuted = Convert.ToDateTime(objLastTran)
            End If
        Catch ex As Exception
            LogError(ex.ToString)
        Finally
            dbConnMM.Close()
        End Try

        ' Vendors go first because products look up their manufacturer, and products before
        ' inventory because sub items look up their parent product's mapping row.
        dtInsertStart = Now
        CompareStep(AddressOf InsertVendors)
        CompareStep(AddressOf InsertProducts)
        CompareStep(AddressOf InsertInventory)
        dtInsertStop = Now

        dtUpdateStart = Now
        CompareStep(AddressOf UpdateProducts)
        dtUpdateStop = Now

        ' No delete step runs, so dtDeleteStart and dtDeleteStop stay equal and the delete
        ' duration reads 00:00:00.
        dtCompareStop = Now

        lblManInsertQty.Text = intManufacturerInsert.ToString
        lblManUpdateQty.Text = intManufacturerUpdate.ToString
        lblManDeleteQty.Text = intManufacturerDelete.ToString
        lblCatInsertQty.Text = intCategoryInsert.ToString
        lblCatUpdateQty.Text = intCategoryUpdate.ToString
        lblCatDeleteQty.Text = intCategoryDelete.ToString
        lblProdInsertQty.Text = intProductsInsert.ToString
        lblProdUpdateQty.Text = intProductsUpdate.ToString
        lblProdDeleteQty.Text = intProductsDelete.ToString
        lblInvInsertQty.Text = intInventoryInsert.ToString
        lblInvUpdateQty.Text = intInventoryUpdate.ToString
        lblInvDeleteQty.Text = intInventoryDelete.ToString

        lblCompareDuration.Text = GetDuration(dtCompareStart, dtCompareStop)
        lblInsertDuration.Text = GetDuration(dtInsertStart, dtInsertStop)
        lblUpdateDuration.Text = GetDuration(dtUpdateStart, dtUpdateStop)
        lblDeleteDuration.Text = GetDuration(dtDeleteStart, dtDeleteStop)

        Try
            InitDBConnections()
            TransDataInsCmd.Parameters("@CompareDuration").Value = lblCompareDuration.Text
            TransDataInsCmd.Parameters("@InsertDuration").Value = lblInsertDuration.Text
            TransDataInsCmd.Parameters("@UpdateDuration").Value = lblUpdateDuration.Text
            TransDataInsCmd.Parameters("@DeleteDuration").Value = lblDeleteDuration.Text
            TransDataInsCmd.Parameters("@ManInsert").Value = intManufacturerInsert
            TransDataInsCmd.Parameters("@ManUpdate").Value = intManufacturerUpdate
            TransDataInsCmd.Parameters("@ManDelete").Value = intManufacturerDelete
            TransDataInsCmd.Parameters("@CatInsert").Value = intCategoryInsert
            TransDataInsCmd.Parameters("@CatUpdate").Value = intCategoryUpdate
            TransDataInsCmd.Parameters("@CatDelete").Value = intCategoryDelete
            TransDataInsCmd.Parameters("@ProdInsert").Value = intProductsInsert
            TransDataInsCmd.Parameters("@ProdUpdate").Value = intProductsUpdate
            TransDataInsCmd.Parameters("@ProdDelete").Value = intProductsDelete
            TransDataInsCmd.Parameters("@InvInsert").Value = intInventoryInsert
            TransDataInsCmd.Parameters("@InvUpdate").Value = intInventoryUpdate
            TransDataInsCmd.Parameters("@InvDelete").Value = intInventoryDelete
            dbConnMM.Open()
            TransDataInsCmd.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.ToString)
        Finally
            dbConnMM.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs one sync step on freshly set connections. A step reports its own errors, but ending
    ''' its transactions in Finally can still fail, so that is logged here and the run goes on
    ''' with the next step.
    ''' </summary>
    Private Sub CompareStep(ByVal fnStep As Func(Of Boolean))

        InitDBConnections()
        Try
            fnStep()
        Catch ex As Exception
            LogError(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Time from start to stop as hh:mm:ss, e.g. 10:00:00 to 10:01:05 gives 00:01:05.
    ''' </summary>
    Private Function GetDuration(ByVal dtStart As DateTime, ByVal dtStop As DateTime) As String

        Dim tsDuration As TimeSpan = dtStop.Subtract(dtStart)

        Return FixTimeVal(tsDuration.Hours.ToString) & ":" & FixTimeVal(tsDuration.Minutes.ToString) & ":" & FixTimeVal(tsDuration.Seconds.ToString)

    End Function

    ''' <summary>
    ''' Sets the form for a run ("Start") and back ("Finish"). While a run is busy the green light
    ''' is off and Compare Data cannot be clicked; afterwards Last Executed shows when it started.
    ''' The run holds the UI thread, so the changes are painted at once.
    ''' </summary>
    Private Sub StatusObjects(ByVal strStatus As String)

        Select Case strStatus
            Case "Start"
                PictureBox1.Visible = False
                btnCompareData.Enabled = False
                ProgressBar1.Value = 0
                lblMergeStatus.Text = "Data merge running..."
                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()
            Case "Finish"
                PictureBox1.Visible = True
                btnCompareData.Enabled = True
                ProgressBar1.Value = ProgressBar1.Maximum
                lblMergeStatus.Text = "Data merge finished"
                lblLastExecuted.Text = dtCompareStart.ToString
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' Gives the three connections their connection strings from the settings (app.config). The
    ''' sync steps dispose dbConnSF and dbConnMM, which clears them, and a failed step can leave
    ''' one open, so each is closed first. The objects stay the same, so every command the
    ''' designer bound to them keeps working.
    ''' </summary>
    Private Sub InitDBConnections()

        strCCConn = My.Settings.CallaNexConnectionString
        strSFConn = My.Settings.SFConnectionString
        strMMConn = My.Settings.MMConnectionString

        dbConnCC.Close()
        dbConnCC.ConnectionString = strCCConn
        dbConnSF.Close()
        dbConnSF.ConnectionString = strSFConn
        dbConnMM.Close()
        dbConnMM.ConnectionString = strMMConn

    End Sub

    ''' <summary>
    ''' Writes the message to MiddleMan's ErrorLog. It is called from Catch blocks while a
    ''' transaction on dbConnMM may still be open, so it uses a connection of its own. An error
    ''' here is not passed on, as it would hide the error being logged.
    ''' </summary>
    Private Sub LogError(ByVal strErrorMsg As String)

        Try
            Using connLog As New SqlConnection(strMMConn)
                Dim cmdLog As SqlCommand = ErrorLogInsCmd.Clone()
                cmdLog.Connection = connLog
                cmdLog.Parameters("@ErrorMsg").Value = strErrorMsg
                connLog.Open()
                cmdLog.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Nothing is left to report an error in logging to.
        End Try

    End Sub

    ''' <summary>
    ''' Mails a message through the mail server in the settings. A failed send is logged, not
    ''' passed on, because the callers send from their own Catch blocks.
    ''' </summary>
    Private Sub SendEmail(ByVal strTo As String, ByVal strFrom As String, ByVal strSubject As String, ByVal strBody As String)

        Try
            Using msgMail As New MailMessage(strFrom, strTo, strSubject, strBody)
                Using smtpMail As New SmtpClient(My.Settings.MailServer, My.Settings.MailServerPort)
                    smtpMail.Send(msgMail)
                End Using
            End Using
        Catch ex As Exception
            LogError(ex.ToString)
        End Try

    End Sub

#End Region

#Region "Images and Mailing List"

    ''' <summary>
    ''' Records each storefront product's name and id in SFImageLU as its old id, so that its
    ''' images can follow it once the products are imported again under new ids.
    ''' </summary>
    Private Sub GetOldProdID()

        ' The adapter's mapping names columns its query does not return, so Name and ProductID
        ' come through under their own names.
        Dim dsOldProdID As New DataSet

        Try
            daGetOldProdID.Fill(dsOldProdID)
            dbConnMM.Open()
            For Each drProduct As DataRow In dsOldProdID.Tables(0).Rows
                GetOldProdIDInsCmd.Parameters("@Name").Value = drProduct("Name")
                GetOldProdIDInsCmd.Parameters("@OldProductID").Value = drProduct("ProductID")
                GetOldProdIDInsCmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("Get Old SF Prod IDs: " & ex.Message)
            LogError(ex.ToString)
        Finally
            dbConnMM.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Gives each SFImageLU row the id its product has in the storefront now, matched by name.
    ''' </summary>
    Private Sub UpdateSFImageNewProductID()

        Dim dsNewProdID As New DataSet

        Try
            daGetOldProdID.Fill(dsNewProdID)
            dbConnMM.Open()
            For Each drProduct As DataRow In dsNewProdID.Tables(0).Rows
                SFImageLUUpdCmd.Parameters("@SFProductID").Value = drProduct("ProductID")
                SFImageLUUpdCmd.Parameters("@Name").Value = drProduct("Name")
                SFImageLUUpdCmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("Update Image Product IDs: " & ex.Message)
            LogError(ex.ToString)
        Finally
            dbConnMM.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Renames the product images in the chosen folder from their old product id (e.g. 123.jpg)
    ''' to the new id SFImageLU holds for it (e.g. 456.jpg); images with no new id keep their
    ''' names. Each goes through a temporary name first, so a new id that is another image's old
    ''' id overwrites nothing.
    ''' </summary>
    Private Sub MigrateImages()

        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim strFolder As String = FolderBrowserDialog1.SelectedPath
        Dim lstRenamed As New List(Of String)

        Try
            dbConnMM.Open()
            For Each strImage As String In Directory.GetFiles(strFolder)
                Dim strOldProdID As String = Path.GetFileNameWithoutExtension(strImage)
                If IsNumeric(strOldProdID) Then
                    GetImageProdID.Parameters("@OldProductID").Value = CInt(strOldProdID)
                    Dim objNewProdID As Object = GetImageProdID.ExecuteScalar()
                    If Not objNewProdID Is Nothing Then
                        lstRenamed.Add(Path.Combine(strFolder, objNewProdID.ToString & Path.GetExtension(strImage)))
                        File.Move(strImage, lstRenamed(lstRenamed.Count - 1) & ".migrating")
                    End If
                End If
            Next
            For Each strImage As String In lstRenamed
                File.Move(strImage & ".migrating", strImage)
            Next
        Catch ex As Exception
            MsgBox("Migrate Images: " & ex.Message)
            LogError(ex.ToString)
        Finally
            dbConnMM.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the customers who accept email in the grid, where Print Grid prints them.
    ''' </summary>
    Private Sub GetMailingList()

        Try
            InitDBConnections()
            DsMailingList.Clear()
            daMailingList.Fill(DsMailingList)
            lblDataGrid.Text = "Mailing List"
            dgvNotImported.DataSource = DsMailingList
            dgvNotImported.DataMember = DsMailingList.Customer.TableName
        Catch ex As Exception
            MsgBox("Mailing List: " & ex.Message)
            LogError(ex.ToString)
        End Try

    End Sub

#End Region

End Class 'Form
