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

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The selected rate is multiplied by 1000, so 5 becomes 5000. This throws if no item is
        ' selected.
        intRefreshRate = (CInt(Me.cbxRefreshRate.SelectedItem.ToString) * 1000)

        lblLastExecuted.Text = "dataRebel just opened"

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

        Else
            Timer1.Stop()

        End If

    End Sub

    Private Sub cbxRefreshRate_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cbxRefreshRate.SelectedIndexChanged

        ' The timer starts even when cbxTimer is unchecked. Ticks do nothing unless it is checked.
        Timer1.Start()
        dtTimerStart = Now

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
                SFtrans.Rollback()
                MMtrans.Rollback()
            End If
            ' The connections are disposed here, so other actions call InitDBConnections before
            ' they use them.
            dbConnSF.Close()
            dbConnSF.Dispose()
            SFtrans.Dispose()
            dbConnMM.Close()
            dbConnMM.Dispose()
            MMtrans.Dispose()

        End Try

        If bRollback = True Then
            Return True
        Else
            Return False
        End If

    End Function

End Class 'Form
