Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.lbxLabelsToPrint = New System.Windows.Forms.ListBox
        Me.btnDeleteLabels = New System.Windows.Forms.Button
        Me.btnViewPrintLabel = New System.Windows.Forms.Button
        Me.btnSchedFedExShipment = New System.Windows.Forms.Button
        Me.btnGetNewOrders = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblShipDate = New System.Windows.Forms.Label
        Me.dtpShipDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.dgvOrderItems = New System.Windows.Forms.DataGridView
        Me.ItemDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemColor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemSize = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemPLU = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnMarkOrderShipped = New System.Windows.Forms.Button
        Me.btnRemoveOrderFromList = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbxNewOrders = New System.Windows.Forms.ListBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnMailingList = New System.Windows.Forms.Button
        Me.lblLastExecuted = New System.Windows.Forms.Label
        Me.lblLastRun = New System.Windows.Forms.Label
        Me.lblDataGrid = New System.Windows.Forms.Label
        Me.gbxActionDuration = New System.Windows.Forms.GroupBox
        Me.lblDeleteDuration = New System.Windows.Forms.Label
        Me.lblUpdateDuration = New System.Windows.Forms.Label
        Me.lblInsertDuration = New System.Windows.Forms.Label
        Me.lblDeletes = New System.Windows.Forms.Label
        Me.lblUpdates = New System.Windows.Forms.Label
        Me.lblActDuration = New System.Windows.Forms.Label
        Me.lblActAction = New System.Windows.Forms.Label
        Me.lblInserts = New System.Windows.Forms.Label
        Me.lblCompareDuration = New System.Windows.Forms.Label
        Me.lblPrevCompareDuration = New System.Windows.Forms.Label
        Me.gbxInventory = New System.Windows.Forms.GroupBox
        Me.lblInvDeleteQty = New System.Windows.Forms.Label
        Me.lblInvUpdateQty = New System.Windows.Forms.Label
        Me.lblInvInsertQty = New System.Windows.Forms.Label
        Me.lblInvDelete = New System.Windows.Forms.Label
        Me.lblInvUpdate = New System.Windows.Forms.Label
        Me.lblInvAction = New System.Windows.Forms.Label
        Me.lblInvInsert = New System.Windows.Forms.Label
        Me.gbxProduct = New System.Windows.Forms.GroupBox
        Me.lblProdDeleteQty = New System.Windows.Forms.Label
        Me.lblProdUpdateQty = New System.Windows.Forms.Label
        Me.lblProdInsertQty = New System.Windows.Forms.Label
        Me.lblProdDelete = New System.Windows.Forms.Label
        Me.lblProdUpdate = New System.Windows.Forms.Label
        Me.lblProdAction = New System.Windows.Forms.Label
        Me.lblProdInsert = New System.Windows.Forms.Label
        Me.gbxManufacturer = New System.Windows.Forms.GroupBox
        Me.lblManDeleteQty = New System.Windows.Forms.Label
        Me.lblManUpdateQty = New System.Windows.Forms.Label
        Me.lblManInsertQty = New System.Windows.Forms.Label
        Me.lblManDelete = New System.Windows.Forms.Label
        Me.lblManUpdate = New System.Windows.Forms.Label
        Me.lblManAction = New System.Windows.Forms.Label
        Me.lblManInsert = New System.Windows.Forms.Label
        Me.gbxCategory = New System.Windows.Forms.GroupBox
        Me.lblCatDeleteQty = New System.Windows.Forms.Label
        Me.lblCatUpdateQty = New System.Windows.Forms.Label
        Me.lblCatInsertQty = New System.Windows.Forms.Label
        Me.lblCatDelete = New System.Windows.Forms.Label
        Me.lblCatUpdate = New System.Windows.Forms.Label
        Me.lblCatAction = New System.Windows.Forms.Label
        Me.lblCatInsert = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblMergeStatus = New System.Windows.Forms.Label
        Me.btnMigrateImages = New System.Windows.Forms.Button
        Me.btnGetOldProdID = New System.Windows.Forms.Button
        Me.btnCompareData = New System.Windows.Forms.Button
        Me.dgvNotImported = New System.Windows.Forms.DataGridView
        Me.btnPrintGridView = New System.Windows.Forms.Button
        Me.lblTimeLeft = New System.Windows.Forms.Label
        Me.txtTimeLeft = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.cbxRefreshRate = New System.Windows.Forms.ComboBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.cbxTimer = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.GetCCVendorsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.dbConnCC = New System.Data.SqlClient.SqlConnection
        Me.daGetCCVendors = New System.Data.SqlClient.SqlDataAdapter
        Me.SFManuFacturerSelCmd = New System.Data.SqlClient.SqlCommand
        Me.dbConnSF = New System.Data.SqlClient.SqlConnection
        Me.SFManuFacturerUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFManuFacturerDelCmd = New System.Data.SqlClient.SqlCommand
        Me.daSFManufacturer = New System.Data.SqlClient.SqlDataAdapter
        Me.SFManufacturerInsCmd = New System.Data.SqlClient.SqlCommand
        Me.MMManufacturerInsCmd = New System.Data.SqlClient.SqlCommand
        Me.dbConnMM = New System.Data.SqlClient.SqlConnection
        Me.CCDistinctCategorySelCmd = New System.Data.SqlClient.SqlCommand
        Me.daCCDistinctCategory = New System.Data.SqlClient.SqlDataAdapter
        Me.SFCategorySelCmd = New System.Data.SqlClient.SqlCommand
        Me.SFCategoryInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFCategoryUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFCategoryDelCmd = New System.Data.SqlClient.SqlCommand
        Me.daSFCategory = New System.Data.SqlClient.SqlDataAdapter
        Me.MMCategoryInsCmd = New System.Data.SqlClient.SqlCommand
        Me.GetMM_CategoryID = New System.Data.SqlClient.SqlCommand
        Me.GetCCCategoriesSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetCCCategories = New System.Data.SqlClient.SqlDataAdapter
        Me.MMParentCategoryLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daMMParentCategoryLU = New System.Data.SqlClient.SqlDataAdapter
        Me.GetCCHdrProductsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetCCHdrProducts = New System.Data.SqlClient.SqlDataAdapter
        Me.SFProductsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductsInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductsUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductsDelCmd = New System.Data.SqlClient.SqlCommand
        Me.daSFProducts = New System.Data.SqlClient.SqlDataAdapter
        Me.GetCCProductColorsByItemNo = New System.Data.SqlClient.SqlCommand
        Me.GetCCProductSizesByItemNo = New System.Data.SqlClient.SqlCommand
        Me.SFProductVariantSelCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductVariantInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductVariantUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductVariantDelCmd = New System.Data.SqlClient.SqlCommand
        Me.daSFProductVariant = New System.Data.SqlClient.SqlDataAdapter
        Me.SFProductManufacturerInsCmd = New System.Data.SqlClient.SqlCommand
        Me.MMProductRefInsCmd = New System.Data.SqlClient.SqlCommand
        Me.GetCCSubProductsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetCCSubProducts = New System.Data.SqlClient.SqlDataAdapter
        Me.SFinventorySelCmd = New System.Data.SqlClient.SqlCommand
        Me.SFinventoryInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFinventoryUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFinventoryDelCmd = New System.Data.SqlClient.SqlCommand
        Me.daSFinventory = New System.Data.SqlClient.SqlDataAdapter
        Me.MMSFProductIDLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.MMManufacturerLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daMMManufacturerLU = New System.Data.SqlClient.SqlDataAdapter
        Me.MMPLUProdLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daMMPLUProdLU = New System.Data.SqlClient.SqlDataAdapter
        Me.prnNotImported = New System.Drawing.Printing.PrintDocument
        Me.GetChgSubCategoriesSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetChgSubCategories = New System.Data.SqlClient.SqlDataAdapter
        Me.GetChgHdrCategoriesSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetChgHdrCategories = New System.Data.SqlClient.SqlDataAdapter
        Me.GetChgVendorsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetChgVendors = New System.Data.SqlClient.SqlDataAdapter
        Me.GetChgSubProductsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetChgSubProducts = New System.Data.SqlClient.SqlDataAdapter
        Me.GetChgHdrProductsSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetChgHdrProducts = New System.Data.SqlClient.SqlDataAdapter
        Me.SFColorSizeByProdVarUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductCategoryInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductManufacturerUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.SFProductCategoryUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.MMCategoryLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daMMCategoryLU = New System.Data.SqlClient.SqlDataAdapter
        Me.GetOldProdIDSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daGetOldProdID = New System.Data.SqlClient.SqlDataAdapter
        Me.GetOldProdIDInsCmd = New System.Data.SqlClient.SqlCommand
        Me.SFImageLUUpdCmd = New System.Data.SqlClient.SqlCommand
        Me.GetImageProdID = New System.Data.SqlClient.SqlCommand
        Me.daGetImageProdID = New System.Data.SqlClient.SqlDataAdapter
        Me.RemoveRogueSFManufacturerSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daRemoveRogueSFManufacturer = New System.Data.SqlClient.SqlDataAdapter
        Me.RemoveRogueSFCategorySelCmd = New System.Data.SqlClient.SqlCommand
        Me.daRemoveRogueSFCategory = New System.Data.SqlClient.SqlDataAdapter
        Me.RemoveRogueSFProductVarSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daRemoveRogueSFProductVar = New System.Data.SqlClient.SqlDataAdapter
        Me.RemoveRogueSFProductSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daRemoveRogueSFProduct = New System.Data.SqlClient.SqlDataAdapter
        Me.RemoveRogueSFInventoryFillSelCmd = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand
        Me.daRemoveRogueSFInventory = New System.Data.SqlClient.SqlDataAdapter
        Me.GetSFProdIDLUSelCmd = New System.Data.SqlClient.SqlCommand
        Me.GetProductQtySelCmd = New System.Data.SqlClient.SqlCommand
        Me.MiddleManProdInvDelCmd = New System.Data.SqlClient.SqlCommand
        Me.TransDataInsCmd = New System.Data.SqlClient.SqlCommand
        Me.ErrorLogInsCmd = New System.Data.SqlClient.SqlCommand
        Me.GetChgHdrUpdSelCmd = New System.Data.SqlClient.SqlCommand
        Me.GetChgSubUpdSelCmd = New System.Data.SqlClient.SqlCommand
        Me.InventoryUpdateSelCmd = New System.Data.SqlClient.SqlCommand
        Me.GetLastTransactionSelCmd = New System.Data.SqlClient.SqlCommand
        Me.MailingListSelCmd = New System.Data.SqlClient.SqlCommand
        Me.daMailingList = New System.Data.SqlClient.SqlDataAdapter
        Me.AspDotNetStorefrontDataSet1 = New dataSync.AspDotNetStorefrontDataSet1
        Me.AspDotNetStorefrontDataSet = New dataSync.AspDotNetStorefrontDataSet
        Me.SectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsSFsection = New dataSync.dsSFsection
        Me.CyvoLioMMDataSet = New dataSync.CyvoLioMMDataSet
        Me.SectionTableAdapter = New dataSync.dsSFsectionTableAdapters.SectionTableAdapter
        Me.DsMMParentCategoryLU = New dataSync.DsMMParentCategoryLU
        Me.DsMMPLUProdLU = New dataSync.DsMMPLUProdLU
        Me.DsCCMMProducts = New dataSync.DsCCMMProducts
        Me.DsMMManufacturerLU = New dataSync.DsMMManufacturerLU
        Me.DsMMCategoryLU = New dataSync.DsMMCategoryLU
        Me.DsMailingList = New dataSync.DsMailingList
        Me.Upsship1 = New nsoftware.InShip.Upsship(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvOrderItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.gbxActionDuration.SuspendLayout()
        Me.gbxInventory.SuspendLayout()
        Me.gbxProduct.SuspendLayout()
        Me.gbxManufacturer.SuspendLayout()
        Me.gbxCategory.SuspendLayout()
        CType(Me.dgvNotImported, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AspDotNetStorefrontDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AspDotNetStorefrontDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSFsection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CyvoLioMMDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMMParentCategoryLU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMMPLUProdLU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCCMMProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMMManufacturerLU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMMCategoryLU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMailingList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(19, 20)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(937, 665)
        Me.TabControl1.TabIndex = 45
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.lbxLabelsToPrint)
        Me.TabPage2.Controls.Add(Me.btnDeleteLabels)
        Me.TabPage2.Controls.Add(Me.btnViewPrintLabel)
        Me.TabPage2.Controls.Add(Me.btnSchedFedExShipment)
        Me.TabPage2.Controls.Add(Me.btnGetNewOrders)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.lbxNewOrders)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(929, 639)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Shipping"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label38.Location = New System.Drawing.Point(790, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 16)
        Me.Label38.TabIndex = 16
        Me.Label38.Text = "Labels To Print"
        '
        'lbxLabelsToPrint
        '
        Me.lbxLabelsToPrint.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbxLabelsToPrint.ForeColor = System.Drawing.Color.White
        Me.lbxLabelsToPrint.FormattingEnabled = True
        Me.lbxLabelsToPrint.Location = New System.Drawing.Point(768, 28)
        Me.lbxLabelsToPrint.Name = "lbxLabelsToPrint"
        Me.lbxLabelsToPrint.Size = New System.Drawing.Size(155, 472)
        Me.lbxLabelsToPrint.TabIndex = 15
        '
        'btnDeleteLabels
        '
        Me.btnDeleteLabels.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeleteLabels.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteLabels.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteLabels.Location = New System.Drawing.Point(763, 554)
        Me.btnDeleteLabels.Name = "btnDeleteLabels"
        Me.btnDeleteLabels.Size = New System.Drawing.Size(160, 39)
        Me.btnDeleteLabels.TabIndex = 14
        Me.btnDeleteLabels.Text = "Delete Old Labels"
        Me.btnDeleteLabels.UseVisualStyleBackColor = False
        '
        'btnViewPrintLabel
        '
        Me.btnViewPrintLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnViewPrintLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPrintLabel.ForeColor = System.Drawing.Color.Black
        Me.btnViewPrintLabel.Location = New System.Drawing.Point(763, 506)
        Me.btnViewPrintLabel.Name = "btnViewPrintLabel"
        Me.btnViewPrintLabel.Size = New System.Drawing.Size(160, 42)
        Me.btnViewPrintLabel.TabIndex = 13
        Me.btnViewPrintLabel.Text = "View/Print This Label"
        Me.btnViewPrintLabel.UseVisualStyleBackColor = False
        '
        'btnSchedFedExShipment
        '
        Me.btnSchedFedExShipment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSchedFedExShipment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSchedFedExShipment.ForeColor = System.Drawing.Color.Black
        Me.btnSchedFedExShipment.Location = New System.Drawing.Point(23, 554)
        Me.btnSchedFedExShipment.Name = "btnSchedFedExShipment"
        Me.btnSchedFedExShipment.Size = New System.Drawing.Size(155, 39)
        Me.btnSchedFedExShipment.TabIndex = 12
        Me.btnSchedFedExShipment.Text = "Schedule UPS Shipment"
        Me.btnSchedFedExShipment.UseVisualStyleBackColor = False
        '
        'btnGetNewOrders
        '
        Me.btnGetNewOrders.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnGetNewOrders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetNewOrders.ForeColor = System.Drawing.Color.Black
        Me.btnGetNewOrders.Location = New System.Drawing.Point(23, 506)
        Me.btnGetNewOrders.Name = "btnGetNewOrders"
        Me.btnGetNewOrders.Size = New System.Drawing.Size(156, 42)
        Me.btnGetNewOrders.TabIndex = 11
        Me.btnGetNewOrders.Text = "Get New Orders"
        Me.btnGetNewOrders.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(388, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Order Details"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(44, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "New Orders"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.lblShipDate)
        Me.GroupBox1.Controls.Add(Me.dtpShipDate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dgvOrderItems)
        Me.GroupBox1.Controls.Add(Me.btnMarkOrderShipped)
        Me.GroupBox1.Controls.Add(Me.btnRemoveOrderFromList)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(200, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(543, 608)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'lblShipDate
        '
        Me.lblShipDate.AutoSize = True
        Me.lblShipDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShipDate.Location = New System.Drawing.Point(7, 475)
        Me.lblShipDate.Name = "lblShipDate"
        Me.lblShipDate.Size = New System.Drawing.Size(114, 13)
        Me.lblShipDate.TabIndex = 32
        Me.lblShipDate.Text = "Select a Ship Date"
        '
        'dtpShipDate
        '
        Me.dtpShipDate.CustomFormat = " "
        Me.dtpShipDate.ShowCheckBox = True
        Me.dtpShipDate.Checked = False
        Me.dtpShipDate.Location = New System.Drawing.Point(10, 491)
        Me.dtpShipDate.Name = "dtpShipDate"
        Me.dtpShipDate.Size = New System.Drawing.Size(200, 20)
        Me.dtpShipDate.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(7, 274)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Order Items"
        '
        'dgvOrderItems
        '
        Me.dgvOrderItems.AllowUserToAddRows = False
        Me.dgvOrderItems.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOrderItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOrderItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOrderItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemDesc, Me.ItemQuantity, Me.ItemColor, Me.ItemSize, Me.ItemPLU})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOrderItems.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOrderItems.Location = New System.Drawing.Point(10, 293)
        Me.dgvOrderItems.Name = "dgvOrderItems"
        Me.dgvOrderItems.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOrderItems.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvOrderItems.RowTemplate.Height = 24
        Me.dgvOrderItems.Size = New System.Drawing.Size(516, 176)
        Me.dgvOrderItems.TabIndex = 29
        '
        'ItemDesc
        '
        Me.ItemDesc.HeaderText = "Description"
        Me.ItemDesc.Name = "ItemDesc"
        Me.ItemDesc.ReadOnly = True
        Me.ItemDesc.Width = 200
        '
        'ItemQuantity
        '
        Me.ItemQuantity.HeaderText = "Quantity"
        Me.ItemQuantity.Name = "ItemQuantity"
        Me.ItemQuantity.ReadOnly = True
        '
        'ItemColor
        '
        Me.ItemColor.HeaderText = "Color"
        Me.ItemColor.Name = "ItemColor"
        Me.ItemColor.ReadOnly = True
        '
        'ItemSize
        '
        Me.ItemSize.HeaderText = "Size"
        Me.ItemSize.Name = "ItemSize"
        Me.ItemSize.ReadOnly = True
        '
        'ItemPLU
        '
        Me.ItemPLU.HeaderText = "PLU #"
        Me.ItemPLU.Name = "ItemPLU"
        Me.ItemPLU.ReadOnly = True
        '
        'btnMarkOrderShipped
        '
        Me.btnMarkOrderShipped.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarkOrderShipped.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMarkOrderShipped.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkOrderShipped.ForeColor = System.Drawing.Color.Black
        Me.btnMarkOrderShipped.Location = New System.Drawing.Point(424, 526)
        Me.btnMarkOrderShipped.Name = "btnMarkOrderShipped"
        Me.btnMarkOrderShipped.Size = New System.Drawing.Size(102, 45)
        Me.btnMarkOrderShipped.TabIndex = 28
        Me.btnMarkOrderShipped.Text = "Mark Order As Shipped"
        Me.btnMarkOrderShipped.UseVisualStyleBackColor = False
        '
        'btnRemoveOrderFromList
        '
        Me.btnRemoveOrderFromList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemoveOrderFromList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemoveOrderFromList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveOrderFromList.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveOrderFromList.Location = New System.Drawing.Point(424, 475)
        Me.btnRemoveOrderFromList.Name = "btnRemoveOrderFromList"
        Me.btnRemoveOrderFromList.Size = New System.Drawing.Size(102, 45)
        Me.btnRemoveOrderFromList.TabIndex = 17
        Me.btnRemoveOrderFromList.Text = "Remove From" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Orders List"
        Me.btnRemoveOrderFromList.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.DimGray
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(359, 118)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(2, 15)
        Me.Label36.TabIndex = 27
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(294, 118)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(62, 13)
        Me.Label35.TabIndex = 26
        Me.Label35.Text = "Tracking #:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.DimGray
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(359, 94)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(2, 15)
        Me.Label34.TabIndex = 25
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(283, 94)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Order Weight:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.DimGray
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(359, 72)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(2, 15)
        Me.Label32.TabIndex = 23
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(294, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 13)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Order Date:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.DimGray
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(75, 246)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(2, 15)
        Me.Label30.TabIndex = 21
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.DimGray
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(75, 223)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(2, 15)
        Me.Label29.TabIndex = 20
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(36, 245)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Email:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(30, 223)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Phone:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(266, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 13)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Shipping Method:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.DimGray
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(359, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(2, 15)
        Me.Label25.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.DimGray
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(75, 197)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(2, 15)
        Me.Label24.TabIndex = 15
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 198)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Customer ID:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.DimGray
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(75, 175)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(2, 15)
        Me.Label22.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.DimGray
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(75, 153)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(2, 15)
        Me.Label21.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.DimGray
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(75, 131)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(2, 15)
        Me.Label20.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.DimGray
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(75, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(2, 15)
        Me.Label19.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.DimGray
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(75, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(2, 15)
        Me.Label18.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.DimGray
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(75, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(2, 15)
        Me.Label17.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(46, 175)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Zip:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(36, 153)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "State:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(44, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "City:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Address:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(33, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Name:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Order #:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkRed
        Me.Label10.Location = New System.Drawing.Point(244, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Package Info"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkRed
        Me.Label9.Location = New System.Drawing.Point(7, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Recipient Info"
        '
        'lbxNewOrders
        '
        Me.lbxNewOrders.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbxNewOrders.ForeColor = System.Drawing.Color.White
        Me.lbxNewOrders.FormattingEnabled = True
        Me.lbxNewOrders.Location = New System.Drawing.Point(20, 28)
        Me.lbxNewOrders.Name = "lbxNewOrders"
        Me.lbxNewOrders.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbxNewOrders.Size = New System.Drawing.Size(155, 472)
        Me.lbxNewOrders.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.btnMailingList)
        Me.TabPage1.Controls.Add(Me.lblLastExecuted)
        Me.TabPage1.Controls.Add(Me.lblLastRun)
        Me.TabPage1.Controls.Add(Me.lblDataGrid)
        Me.TabPage1.Controls.Add(Me.gbxActionDuration)
        Me.TabPage1.Controls.Add(Me.lblCompareDuration)
        Me.TabPage1.Controls.Add(Me.lblPrevCompareDuration)
        Me.TabPage1.Controls.Add(Me.gbxInventory)
        Me.TabPage1.Controls.Add(Me.gbxProduct)
        Me.TabPage1.Controls.Add(Me.gbxManufacturer)
        Me.TabPage1.Controls.Add(Me.gbxCategory)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        Me.TabPage1.Controls.Add(Me.lblMergeStatus)
        Me.TabPage1.Controls.Add(Me.btnMigrateImages)
        Me.TabPage1.Controls.Add(Me.btnGetOldProdID)
        Me.TabPage1.Controls.Add(Me.btnCompareData)
        Me.TabPage1.Controls.Add(Me.dgvNotImported)
        Me.TabPage1.Controls.Add(Me.btnPrintGridView)
        Me.TabPage1.Controls.Add(Me.lblTimeLeft)
        Me.TabPage1.Controls.Add(Me.txtTimeLeft)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.cbxRefreshRate)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.cbxTimer)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(929, 639)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Data Sync"
        '
        'btnMailingList
        '
        Me.btnMailingList.Location = New System.Drawing.Point(798, 144)
        Me.btnMailingList.Name = "btnMailingList"
        Me.btnMailingList.Size = New System.Drawing.Size(105, 23)
        Me.btnMailingList.TabIndex = 115
        Me.btnMailingList.Text = "Mailing List"
        Me.btnMailingList.UseVisualStyleBackColor = True
        '
        'lblLastExecuted
        '
        Me.lblLastExecuted.AutoSize = True
        Me.lblLastExecuted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastExecuted.Location = New System.Drawing.Point(11, 216)
        Me.lblLastExecuted.Name = "lblLastExecuted"
        Me.lblLastExecuted.Size = New System.Drawing.Size(0, 13)
        Me.lblLastExecuted.TabIndex = 114
        '
        'lblLastRun
        '
        Me.lblLastRun.AutoSize = True
        Me.lblLastRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastRun.Location = New System.Drawing.Point(11, 203)
        Me.lblLastRun.Name = "lblLastRun"
        Me.lblLastRun.Size = New System.Drawing.Size(75, 13)
        Me.lblLastRun.TabIndex = 113
        Me.lblLastRun.Text = "Last Executed"
        '
        'lblDataGrid
        '
        Me.lblDataGrid.AutoSize = True
        Me.lblDataGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataGrid.Location = New System.Drawing.Point(151, 150)
        Me.lblDataGrid.Name = "lblDataGrid"
        Me.lblDataGrid.Size = New System.Drawing.Size(0, 17)
        Me.lblDataGrid.TabIndex = 112
        '
        'gbxActionDuration
        '
        Me.gbxActionDuration.Controls.Add(Me.lblDeleteDuration)
        Me.gbxActionDuration.Controls.Add(Me.lblUpdateDuration)
        Me.gbxActionDuration.Controls.Add(Me.lblInsertDuration)
        Me.gbxActionDuration.Controls.Add(Me.lblDeletes)
        Me.gbxActionDuration.Controls.Add(Me.lblUpdates)
        Me.gbxActionDuration.Controls.Add(Me.lblActDuration)
        Me.gbxActionDuration.Controls.Add(Me.lblActAction)
        Me.gbxActionDuration.Controls.Add(Me.lblInserts)
        Me.gbxActionDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxActionDuration.Location = New System.Drawing.Point(774, 9)
        Me.gbxActionDuration.Name = "gbxActionDuration"
        Me.gbxActionDuration.Size = New System.Drawing.Size(129, 107)
        Me.gbxActionDuration.TabIndex = 111
        Me.gbxActionDuration.TabStop = False
        Me.gbxActionDuration.Text = "Action Durations"
        '
        'lblDeleteDuration
        '
        Me.lblDeleteDuration.AutoSize = True
        Me.lblDeleteDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeleteDuration.Location = New System.Drawing.Point(60, 77)
        Me.lblDeleteDuration.Name = "lblDeleteDuration"
        Me.lblDeleteDuration.Size = New System.Drawing.Size(49, 13)
        Me.lblDeleteDuration.TabIndex = 10
        Me.lblDeleteDuration.Text = "00:00:00"
        '
        'lblUpdateDuration
        '
        Me.lblUpdateDuration.AutoSize = True
        Me.lblUpdateDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateDuration.Location = New System.Drawing.Point(60, 54)
        Me.lblUpdateDuration.Name = "lblUpdateDuration"
        Me.lblUpdateDuration.Size = New System.Drawing.Size(49, 13)
        Me.lblUpdateDuration.TabIndex = 9
        Me.lblUpdateDuration.Text = "00:00:00"
        '
        'lblInsertDuration
        '
        Me.lblInsertDuration.AutoSize = True
        Me.lblInsertDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInsertDuration.Location = New System.Drawing.Point(60, 33)
        Me.lblInsertDuration.Name = "lblInsertDuration"
        Me.lblInsertDuration.Size = New System.Drawing.Size(49, 13)
        Me.lblInsertDuration.TabIndex = 8
        Me.lblInsertDuration.Text = "00:00:00"
        '
        'lblDeletes
        '
        Me.lblDeletes.AutoSize = True
        Me.lblDeletes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeletes.Location = New System.Drawing.Point(6, 77)
        Me.lblDeletes.Name = "lblDeletes"
        Me.lblDeletes.Size = New System.Drawing.Size(43, 13)
        Me.lblDeletes.TabIndex = 4
        Me.lblDeletes.Text = "Deletes"
        '
        'lblUpdates
        '
        Me.lblUpdates.AutoSize = True
        Me.lblUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdates.Location = New System.Drawing.Point(6, 54)
        Me.lblUpdates.Name = "lblUpdates"
        Me.lblUpdates.Size = New System.Drawing.Size(47, 13)
        Me.lblUpdates.TabIndex = 3
        Me.lblUpdates.Text = "Updates"
        '
        'lblActDuration
        '
        Me.lblActDuration.AutoSize = True
        Me.lblActDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActDuration.Location = New System.Drawing.Point(60, 17)
        Me.lblActDuration.Name = "lblActDuration"
        Me.lblActDuration.Size = New System.Drawing.Size(55, 13)
        Me.lblActDuration.TabIndex = 2
        Me.lblActDuration.Text = "Duration"
        '
        'lblActAction
        '
        Me.lblActAction.AutoSize = True
        Me.lblActAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActAction.Location = New System.Drawing.Point(6, 17)
        Me.lblActAction.Name = "lblActAction"
        Me.lblActAction.Size = New System.Drawing.Size(43, 13)
        Me.lblActAction.TabIndex = 1
        Me.lblActAction.Text = "Action"
        '
        'lblInserts
        '
        Me.lblInserts.AutoSize = True
        Me.lblInserts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInserts.Location = New System.Drawing.Point(6, 33)
        Me.lblInserts.Name = "lblInserts"
        Me.lblInserts.Size = New System.Drawing.Size(38, 13)
        Me.lblInserts.TabIndex = 0
        Me.lblInserts.Text = "Inserts"
        '
        'lblCompareDuration
        '
        Me.lblCompareDuration.AutoSize = True
        Me.lblCompareDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompareDuration.Location = New System.Drawing.Point(274, 122)
        Me.lblCompareDuration.Name = "lblCompareDuration"
        Me.lblCompareDuration.Size = New System.Drawing.Size(0, 13)
        Me.lblCompareDuration.TabIndex = 110
        '
        'lblPrevCompareDuration
        '
        Me.lblPrevCompareDuration.AutoSize = True
        Me.lblPrevCompareDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevCompareDuration.Location = New System.Drawing.Point(151, 122)
        Me.lblPrevCompareDuration.Name = "lblPrevCompareDuration"
        Me.lblPrevCompareDuration.Size = New System.Drawing.Size(120, 13)
        Me.lblPrevCompareDuration.TabIndex = 109
        Me.lblPrevCompareDuration.Text = "Last Execution Duration"
        '
        'gbxInventory
        '
        Me.gbxInventory.Controls.Add(Me.lblInvDeleteQty)
        Me.gbxInventory.Controls.Add(Me.lblInvUpdateQty)
        Me.gbxInventory.Controls.Add(Me.lblInvInsertQty)
        Me.gbxInventory.Controls.Add(Me.lblInvDelete)
        Me.gbxInventory.Controls.Add(Me.lblInvUpdate)
        Me.gbxInventory.Controls.Add(Me.lblInvAction)
        Me.gbxInventory.Controls.Add(Me.lblInvInsert)
        Me.gbxInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxInventory.Location = New System.Drawing.Point(619, 9)
        Me.gbxInventory.Name = "gbxInventory"
        Me.gbxInventory.Size = New System.Drawing.Size(129, 107)
        Me.gbxInventory.TabIndex = 108
        Me.gbxInventory.TabStop = False
        Me.gbxInventory.Text = "Inventory Info"
        '
        'lblInvDeleteQty
        '
        Me.lblInvDeleteQty.AutoSize = True
        Me.lblInvDeleteQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvDeleteQty.Location = New System.Drawing.Point(56, 77)
        Me.lblInvDeleteQty.Name = "lblInvDeleteQty"
        Me.lblInvDeleteQty.Size = New System.Drawing.Size(13, 13)
        Me.lblInvDeleteQty.TabIndex = 7
        Me.lblInvDeleteQty.Text = "0"
        '
        'lblInvUpdateQty
        '
        Me.lblInvUpdateQty.AutoSize = True
        Me.lblInvUpdateQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvUpdateQty.Location = New System.Drawing.Point(56, 54)
        Me.lblInvUpdateQty.Name = "lblInvUpdateQty"
        Me.lblInvUpdateQty.Size = New System.Drawing.Size(13, 13)
        Me.lblInvUpdateQty.TabIndex = 6
        Me.lblInvUpdateQty.Text = "0"
        '
        'lblInvInsertQty
        '
        Me.lblInvInsertQty.AutoSize = True
        Me.lblInvInsertQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvInsertQty.Location = New System.Drawing.Point(56, 33)
        Me.lblInvInsertQty.Name = "lblInvInsertQty"
        Me.lblInvInsertQty.Size = New System.Drawing.Size(13, 13)
        Me.lblInvInsertQty.TabIndex = 5
        Me.lblInvInsertQty.Text = "0"
        '
        'lblInvDelete
        '
        Me.lblInvDelete.AutoSize = True
        Me.lblInvDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvDelete.Location = New System.Drawing.Point(6, 77)
        Me.lblInvDelete.Name = "lblInvDelete"
        Me.lblInvDelete.Size = New System.Drawing.Size(44, 13)
        Me.lblInvDelete.TabIndex = 4
        Me.lblInvDelete.Text = "Deleted"
        '
        'lblInvUpdate
        '
        Me.lblInvUpdate.AutoSize = True
        Me.lblInvUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvUpdate.Location = New System.Drawing.Point(6, 54)
        Me.lblInvUpdate.Name = "lblInvUpdate"
        Me.lblInvUpdate.Size = New System.Drawing.Size(48, 13)
        Me.lblInvUpdate.TabIndex = 3
        Me.lblInvUpdate.Text = "Updated"
        '
        'lblInvAction
        '
        Me.lblInvAction.AutoSize = True
        Me.lblInvAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvAction.Location = New System.Drawing.Point(6, 17)
        Me.lblInvAction.Name = "lblInvAction"
        Me.lblInvAction.Size = New System.Drawing.Size(43, 13)
        Me.lblInvAction.TabIndex = 1
        Me.lblInvAction.Text = "Action"
        '
        'lblInvInsert
        '
        Me.lblInvInsert.AutoSize = True
        Me.lblInvInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvInsert.Location = New System.Drawing.Point(6, 33)
        Me.lblInvInsert.Name = "lblInvInsert"
        Me.lblInvInsert.Size = New System.Drawing.Size(45, 13)
        Me.lblInvInsert.TabIndex = 0
        Me.lblInvInsert.Text = "Inserted"
        '
        'gbxProduct
        '
        Me.gbxProduct.Controls.Add(Me.lblProdDeleteQty)
        Me.gbxProduct.Controls.Add(Me.lblProdUpdateQty)
        Me.gbxProduct.Controls.Add(Me.lblProdInsertQty)
        Me.gbxProduct.Controls.Add(Me.lblProdDelete)
        Me.gbxProduct.Controls.Add(Me.lblProdUpdate)
        Me.gbxProduct.Controls.Add(Me.lblProdAction)
        Me.gbxProduct.Controls.Add(Me.lblProdInsert)
        Me.gbxProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxProduct.Location = New System.Drawing.Point(464, 9)
        Me.gbxProduct.Name = "gbxProduct"
        Me.gbxProduct.Size = New System.Drawing.Size(129, 107)
        Me.gbxProduct.TabIndex = 107
        Me.gbxProduct.TabStop = False
        Me.gbxProduct.Text = "Product Info"
        '
        'lblProdDeleteQty
        '
        Me.lblProdDeleteQty.AutoSize = True
        Me.lblProdDeleteQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDeleteQty.Location = New System.Drawing.Point(56, 77)
        Me.lblProdDeleteQty.Name = "lblProdDeleteQty"
        Me.lblProdDeleteQty.Size = New System.Drawing.Size(13, 13)
        Me.lblProdDeleteQty.TabIndex = 7
        Me.lblProdDeleteQty.Text = "0"
        '
        'lblProdUpdateQty
        '
        Me.lblProdUpdateQty.AutoSize = True
        Me.lblProdUpdateQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdUpdateQty.Location = New System.Drawing.Point(56, 54)
        Me.lblProdUpdateQty.Name = "lblProdUpdateQty"
        Me.lblProdUpdateQty.Size = New System.Drawing.Size(13, 13)
        Me.lblProdUpdateQty.TabIndex = 6
        Me.lblProdUpdateQty.Text = "0"
        '
        'lblProdInsertQty
        '
        Me.lblProdInsertQty.AutoSize = True
        Me.lblProdInsertQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdInsertQty.Location = New System.Drawing.Point(56, 33)
        Me.lblProdInsertQty.Name = "lblProdInsertQty"
        Me.lblProdInsertQty.Size = New System.Drawing.Size(13, 13)
        Me.lblProdInsertQty.TabIndex = 5
        Me.lblProdInsertQty.Text = "0"
        '
        'lblProdDelete
        '
        Me.lblProdDelete.AutoSize = True
        Me.lblProdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDelete.Location = New System.Drawing.Point(6, 77)
        Me.lblProdDelete.Name = "lblProdDelete"
        Me.lblProdDelete.Size = New System.Drawing.Size(44, 13)
        Me.lblProdDelete.TabIndex = 4
        Me.lblProdDelete.Text = "Deleted"
        '
        'lblProdUpdate
        '
        Me.lblProdUpdate.AutoSize = True
        Me.lblProdUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdUpdate.Location = New System.Drawing.Point(6, 54)
        Me.lblProdUpdate.Name = "lblProdUpdate"
        Me.lblProdUpdate.Size = New System.Drawing.Size(48, 13)
        Me.lblProdUpdate.TabIndex = 3
        Me.lblProdUpdate.Text = "Updated"
        '
        'lblProdAction
        '
        Me.lblProdAction.AutoSize = True
        Me.lblProdAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdAction.Location = New System.Drawing.Point(6, 17)
        Me.lblProdAction.Name = "lblProdAction"
        Me.lblProdAction.Size = New System.Drawing.Size(43, 13)
        Me.lblProdAction.TabIndex = 1
        Me.lblProdAction.Text = "Action"
        '
        'lblProdInsert
        '
        Me.lblProdInsert.AutoSize = True
        Me.lblProdInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdInsert.Location = New System.Drawing.Point(6, 33)
        Me.lblProdInsert.Name = "lblProdInsert"
        Me.lblProdInsert.Size = New System.Drawing.Size(45, 13)
        Me.lblProdInsert.TabIndex = 0
        Me.lblProdInsert.Text = "Inserted"
        '
        'gbxManufacturer
        '
        Me.gbxManufacturer.Controls.Add(Me.lblManDeleteQty)
        Me.gbxManufacturer.Controls.Add(Me.lblManUpdateQty)
        Me.gbxManufacturer.Controls.Add(Me.lblManInsertQty)
        Me.gbxManufacturer.Controls.Add(Me.lblManDelete)
        Me.gbxManufacturer.Controls.Add(Me.lblManUpdate)
        Me.gbxManufacturer.Controls.Add(Me.lblManAction)
        Me.gbxManufacturer.Controls.Add(Me.lblManInsert)
        Me.gbxManufacturer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxManufacturer.Location = New System.Drawing.Point(154, 9)
        Me.gbxManufacturer.Name = "gbxManufacturer"
        Me.gbxManufacturer.Size = New System.Drawing.Size(129, 107)
        Me.gbxManufacturer.TabIndex = 106
        Me.gbxManufacturer.TabStop = False
        Me.gbxManufacturer.Text = "Manufacturer Info"
        '
        'lblManDeleteQty
        '
        Me.lblManDeleteQty.AutoSize = True
        Me.lblManDeleteQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManDeleteQty.Location = New System.Drawing.Point(56, 77)
        Me.lblManDeleteQty.Name = "lblManDeleteQty"
        Me.lblManDeleteQty.Size = New System.Drawing.Size(13, 13)
        Me.lblManDeleteQty.TabIndex = 7
        Me.lblManDeleteQty.Text = "0"
        '
        'lblManUpdateQty
        '
        Me.lblManUpdateQty.AutoSize = True
        Me.lblManUpdateQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManUpdateQty.Location = New System.Drawing.Point(56, 54)
        Me.lblManUpdateQty.Name = "lblManUpdateQty"
        Me.lblManUpdateQty.Size = New System.Drawing.Size(13, 13)
        Me.lblManUpdateQty.TabIndex = 6
        Me.lblManUpdateQty.Text = "0"
        '
        'lblManInsertQty
        '
        Me.lblManInsertQty.AutoSize = True
        Me.lblManInsertQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManInsertQty.Location = New System.Drawing.Point(56, 33)
        Me.lblManInsertQty.Name = "lblManInsertQty"
        Me.lblManInsertQty.Size = New System.Drawing.Size(13, 13)
        Me.lblManInsertQty.TabIndex = 5
        Me.lblManInsertQty.Text = "0"
        '
        'lblManDelete
        '
        Me.lblManDelete.AutoSize = True
        Me.lblManDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManDelete.Location = New System.Drawing.Point(6, 77)
        Me.lblManDelete.Name = "lblManDelete"
        Me.lblManDelete.Size = New System.Drawing.Size(44, 13)
        Me.lblManDelete.TabIndex = 4
        Me.lblManDelete.Text = "Deleted"
        '
        'lblManUpdate
        '
        Me.lblManUpdate.AutoSize = True
        Me.lblManUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManUpdate.Location = New System.Drawing.Point(6, 54)
        Me.lblManUpdate.Name = "lblManUpdate"
        Me.lblManUpdate.Size = New System.Drawing.Size(48, 13)
        Me.lblManUpdate.TabIndex = 3
        Me.lblManUpdate.Text = "Updated"
        '
        'lblManAction
        '
        Me.lblManAction.AutoSize = True
        Me.lblManAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManAction.Location = New System.Drawing.Point(6, 17)
        Me.lblManAction.Name = "lblManAction"
        Me.lblManAction.Size = New System.Drawing.Size(43, 13)
        Me.lblManAction.TabIndex = 1
        Me.lblManAction.Text = "Action"
        '
        'lblManInsert
        '
        Me.lblManInsert.AutoSize = True
        Me.lblManInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManInsert.Location = New System.Drawing.Point(6, 33)
        Me.lblManInsert.Name = "lblManInsert"
        Me.lblManInsert.Size = New System.Drawing.Size(45, 13)
        Me.lblManInsert.TabIndex = 0
        Me.lblManInsert.Text = "Inserted"
        '
        'gbxCategory
        '
        Me.gbxCategory.Controls.Add(Me.lblCatDeleteQty)
        Me.gbxCategory.Controls.Add(Me.lblCatUpdateQty)
        Me.gbxCategory.Controls.Add(Me.lblCatInsertQty)
        Me.gbxCategory.Controls.Add(Me.lblCatDelete)
        Me.gbxCategory.Controls.Add(Me.lblCatUpdate)
        Me.gbxCategory.Controls.Add(Me.lblCatAction)
        Me.gbxCategory.Controls.Add(Me.lblCatInsert)
        Me.gbxCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCategory.Location = New System.Drawing.Point(309, 9)
        Me.gbxCategory.Name = "gbxCategory"
        Me.gbxCategory.Size = New System.Drawing.Size(129, 107)
        Me.gbxCategory.TabIndex = 105
        Me.gbxCategory.TabStop = False
        Me.gbxCategory.Text = "Category Info"
        '
        'lblCatDeleteQty
        '
        Me.lblCatDeleteQty.AutoSize = True
        Me.lblCatDeleteQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatDeleteQty.Location = New System.Drawing.Point(56, 77)
        Me.lblCatDeleteQty.Name = "lblCatDeleteQty"
        Me.lblCatDeleteQty.Size = New System.Drawing.Size(13, 13)
        Me.lblCatDeleteQty.TabIndex = 7
        Me.lblCatDeleteQty.Text = "0"
        '
        'lblCatUpdateQty
        '
        Me.lblCatUpdateQty.AutoSize = True
        Me.lblCatUpdateQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatUpdateQty.Location = New System.Drawing.Point(56, 54)
        Me.lblCatUpdateQty.Name = "lblCatUpdateQty"
        Me.lblCatUpdateQty.Size = New System.Drawing.Size(13, 13)
        Me.lblCatUpdateQty.TabIndex = 6
        Me.lblCatUpdateQty.Text = "0"
        '
        'lblCatInsertQty
        '
        Me.lblCatInsertQty.AutoSize = True
        Me.lblCatInsertQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatInsertQty.Location = New System.Drawing.Point(56, 33)
        Me.lblCatInsertQty.Name = "lblCatInsertQty"
        Me.lblCatInsertQty.Size = New System.Drawing.Size(13, 13)
        Me.lblCatInsertQty.TabIndex = 5
        Me.lblCatInsertQty.Text = "0"
        '
        'lblCatDelete
        '
        Me.lblCatDelete.AutoSize = True
        Me.lblCatDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatDelete.Location = New System.Drawing.Point(6, 77)
        Me.lblCatDelete.Name = "lblCatDelete"
        Me.lblCatDelete.Size = New System.Drawing.Size(44, 13)
        Me.lblCatDelete.TabIndex = 4
        Me.lblCatDelete.Text = "Deleted"
        '
        'lblCatUpdate
        '
        Me.lblCatUpdate.AutoSize = True
        Me.lblCatUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatUpdate.Location = New System.Drawing.Point(6, 54)
        Me.lblCatUpdate.Name = "lblCatUpdate"
        Me.lblCatUpdate.Size = New System.Drawing.Size(48, 13)
        Me.lblCatUpdate.TabIndex = 3
        Me.lblCatUpdate.Text = "Updated"
        '
        'lblCatAction
        '
        Me.lblCatAction.AutoSize = True
        Me.lblCatAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatAction.Location = New System.Drawing.Point(6, 17)
        Me.lblCatAction.Name = "lblCatAction"
        Me.lblCatAction.Size = New System.Drawing.Size(43, 13)
        Me.lblCatAction.TabIndex = 1
        Me.lblCatAction.Text = "Action"
        '
        'lblCatInsert
        '
        Me.lblCatInsert.AutoSize = True
        Me.lblCatInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatInsert.Location = New System.Drawing.Point(6, 33)
        Me.lblCatInsert.Name = "lblCatInsert"
        Me.lblCatInsert.Size = New System.Drawing.Size(45, 13)
        Me.lblCatInsert.TabIndex = 0
        Me.lblCatInsert.Text = "Inserted"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 144)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(121, 23)
        Me.ProgressBar1.TabIndex = 104
        '
        'lblMergeStatus
        '
        Me.lblMergeStatus.AutoSize = True
        Me.lblMergeStatus.Location = New System.Drawing.Point(11, 236)
        Me.lblMergeStatus.Name = "lblMergeStatus"
        Me.lblMergeStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblMergeStatus.TabIndex = 103
        '
        'btnMigrateImages
        '
        Me.btnMigrateImages.Location = New System.Drawing.Point(14, 292)
        Me.btnMigrateImages.Name = "btnMigrateImages"
        Me.btnMigrateImages.Size = New System.Drawing.Size(105, 23)
        Me.btnMigrateImages.TabIndex = 102
        Me.btnMigrateImages.Text = "Migrate Images"
        Me.btnMigrateImages.UseVisualStyleBackColor = True
        Me.btnMigrateImages.Visible = False
        '
        'btnGetOldProdID
        '
        Me.btnGetOldProdID.Location = New System.Drawing.Point(10, 252)
        Me.btnGetOldProdID.Name = "btnGetOldProdID"
        Me.btnGetOldProdID.Size = New System.Drawing.Size(109, 23)
        Me.btnGetOldProdID.TabIndex = 101
        Me.btnGetOldProdID.Text = "Get Old SF Prod IDs"
        Me.btnGetOldProdID.UseVisualStyleBackColor = True
        Me.btnGetOldProdID.Visible = False
        '
        'btnCompareData
        '
        Me.btnCompareData.Location = New System.Drawing.Point(10, 173)
        Me.btnCompareData.Name = "btnCompareData"
        Me.btnCompareData.Size = New System.Drawing.Size(126, 23)
        Me.btnCompareData.TabIndex = 100
        Me.btnCompareData.Text = "Compare Data"
        Me.btnCompareData.UseVisualStyleBackColor = True
        '
        'dgvNotImported
        '
        Me.dgvNotImported.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvNotImported.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotImported.Location = New System.Drawing.Point(154, 173)
        Me.dgvNotImported.Name = "dgvNotImported"
        Me.dgvNotImported.ReadOnly = True
        Me.dgvNotImported.Size = New System.Drawing.Size(766, 419)
        Me.dgvNotImported.TabIndex = 99
        '
        'btnPrintGridView
        '
        Me.btnPrintGridView.Location = New System.Drawing.Point(485, 601)
        Me.btnPrintGridView.Name = "btnPrintGridView"
        Me.btnPrintGridView.Size = New System.Drawing.Size(105, 23)
        Me.btnPrintGridView.TabIndex = 98
        Me.btnPrintGridView.Text = "Print Grid"
        Me.btnPrintGridView.UseVisualStyleBackColor = True
        '
        'lblTimeLeft
        '
        Me.lblTimeLeft.AutoSize = True
        Me.lblTimeLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTimeLeft.Location = New System.Drawing.Point(10, 103)
        Me.lblTimeLeft.Name = "lblTimeLeft"
        Me.lblTimeLeft.Size = New System.Drawing.Size(124, 13)
        Me.lblTimeLeft.TabIndex = 93
        Me.lblTimeLeft.Text = "Update Start Countdown"
        Me.lblTimeLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeLeft
        '
        Me.txtTimeLeft.Location = New System.Drawing.Point(10, 119)
        Me.txtTimeLeft.Name = "txtTimeLeft"
        Me.txtTimeLeft.ReadOnly = True
        Me.txtTimeLeft.Size = New System.Drawing.Size(69, 20)
        Me.txtTimeLeft.TabIndex = 91
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(72, 365)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(0, 13)
        Me.Label42.TabIndex = 90
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(57, 347)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(0, 13)
        Me.Label41.TabIndex = 89
        Me.Label41.Visible = False
        '
        'cbxRefreshRate
        '
        Me.cbxRefreshRate.FormattingEnabled = True
        Me.cbxRefreshRate.Items.AddRange(New Object() {"2", "5", "15", "30", "45", "60", "240"})
        Me.cbxRefreshRate.Location = New System.Drawing.Point(10, 66)
        Me.cbxRefreshRate.Name = "cbxRefreshRate"
        Me.cbxRefreshRate.Size = New System.Drawing.Size(69, 21)
        Me.cbxRefreshRate.TabIndex = 77
        Me.cbxRefreshRate.Text = "15"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(10, 50)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(93, 13)
        Me.Label99.TabIndex = 76
        Me.Label99.Text = "Interval in Minutes"
        '
        'cbxTimer
        '
        Me.cbxTimer.AutoSize = True
        Me.cbxTimer.Location = New System.Drawing.Point(10, 9)
        Me.cbxTimer.Name = "cbxTimer"
        Me.cbxTimer.Size = New System.Drawing.Size(102, 30)
        Me.cbxTimer.TabIndex = 75
        Me.cbxTimer.Text = "Check Here To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Run At Intervals"
        Me.cbxTimer.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-123, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "CallaNex"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(-123, 355)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 51
        Me.Button5.Text = "Load"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(-123, 562)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 50
        Me.Button4.Text = "Load"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(-123, 748)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 49
        Me.Button3.Text = "Load"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-123, 179)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Load"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.SelectedPath = "C:\Documents and Settings\telririo\My Documents\My Pictures"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = My.Resources.Resources.stoplight_green1
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(962, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 84)
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(968, 129)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 13)
        Me.Label43.TabIndex = 49
        Me.Label43.Text = "ID: 1"
        '
        'GetCCVendorsSelCmd
        '
        Me.GetCCVendorsSelCmd.CommandText = resources.GetString("GetCCVendorsSelCmd.CommandText")
        Me.GetCCVendorsSelCmd.CommandTimeout = 60
        Me.GetCCVendorsSelCmd.Connection = Me.dbConnCC
        '
        'dbConnCC
        '
        Me.dbConnCC.ConnectionString = "Data Source=dbserver.example;Initial Catalog=Callanex;Integrated Security=True"
        Me.dbConnCC.FireInfoMessageEventOnUserErrors = False
        '
        'daGetCCVendors
        '
        Me.daGetCCVendors.SelectCommand = Me.GetCCVendorsSelCmd
        Me.daGetCCVendors.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "GetCCVendorsSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Vendor_No", "Vendor_No"), New System.Data.Common.DataColumnMapping("Vendor_Name", "Vendor_Name"), New System.Data.Common.DataColumnMapping("Vendor_Street", "Vendor_Street"), New System.Data.Common.DataColumnMapping("Vendor_City", "Vendor_City"), New System.Data.Common.DataColumnMapping("Vendor_State", "Vendor_State"), New System.Data.Common.DataColumnMapping("Vendor_Zip", "Vendor_Zip"), New System.Data.Common.DataColumnMapping("VendorCountry", "VendorCountry"), New System.Data.Common.DataColumnMapping("PhoneNo", "PhoneNo"), New System.Data.Common.DataColumnMapping("FaxNo", "FaxNo"), New System.Data.Common.DataColumnMapping("Email_Add", "Email_Add")})})
        '
        'SFManuFacturerSelCmd
        '
        Me.SFManuFacturerSelCmd.CommandText = "dbo.SFManufacturerSelCmd"
        Me.SFManuFacturerSelCmd.CommandTimeout = 60
        Me.SFManuFacturerSelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFManuFacturerSelCmd.Connection = Me.dbConnSF
        Me.SFManuFacturerSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'dbConnSF
        '
        Me.dbConnSF.ConnectionString = "Data Source=dbserver.example;Initial Catalog=AspDotNetStorefront;Integrated Security=Tr" & _
            "ue"
        Me.dbConnSF.FireInfoMessageEventOnUserErrors = False
        '
        'SFManuFacturerUpdCmd
        '
        Me.SFManuFacturerUpdCmd.CommandText = "dbo.SFManufacturerUpdCmd"
        Me.SFManuFacturerUpdCmd.CommandTimeout = 1500
        Me.SFManuFacturerUpdCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFManuFacturerUpdCmd.Connection = Me.dbConnSF
        Me.SFManuFacturerUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName"), New System.Data.SqlClient.SqlParameter("@SEKeywords", System.Data.SqlDbType.NText, 1073741823, "SEKeywords"), New System.Data.SqlClient.SqlParameter("@Address1", System.Data.SqlDbType.NVarChar, 100, "Address1"), New System.Data.SqlClient.SqlParameter("@City", System.Data.SqlDbType.NVarChar, 100, "City"), New System.Data.SqlClient.SqlParameter("@State", System.Data.SqlDbType.NVarChar, 100, "State"), New System.Data.SqlClient.SqlParameter("@ZipCode", System.Data.SqlDbType.NVarChar, 10, "ZipCode"), New System.Data.SqlClient.SqlParameter("@Country", System.Data.SqlDbType.NVarChar, 100, "Country"), New System.Data.SqlClient.SqlParameter("@Phone", System.Data.SqlDbType.NVarChar, 25, "Phone"), New System.Data.SqlClient.SqlParameter("@FAX", System.Data.SqlDbType.NVarChar, 25, "FAX"), New System.Data.SqlClient.SqlParameter("@Email", System.Data.SqlDbType.NVarChar, 100, "Email"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@ManufacturerID", System.Data.SqlDbType.Int, 4, "ManufacturerID")})
        '
        'SFManuFacturerDelCmd
        '
        Me.SFManuFacturerDelCmd.CommandText = "dbo.SFManufacturerDelCmd"
        Me.SFManuFacturerDelCmd.CommandTimeout = 1500
        Me.SFManuFacturerDelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFManuFacturerDelCmd.Connection = Me.dbConnSF
        Me.SFManuFacturerDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@ManufacturerID", System.Data.SqlDbType.Int, 4, "ManufacturerID")})
        '
        'daSFManufacturer
        '
        Me.daSFManufacturer.DeleteCommand = Me.SFManuFacturerDelCmd
        Me.daSFManufacturer.InsertCommand = Me.SFManufacturerInsCmd
        Me.daSFManufacturer.SelectCommand = Me.SFManuFacturerSelCmd
        Me.daSFManufacturer.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFManufacturerSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ManufacturerID", "ManufacturerID"), New System.Data.Common.DataColumnMapping("Name", "Name"), New System.Data.Common.DataColumnMapping("SEName", "SEName"), New System.Data.Common.DataColumnMapping("SEKeywords", "SEKeywords"), New System.Data.Common.DataColumnMapping("Address1", "Address1"), New System.Data.Common.DataColumnMapping("City", "City"), New System.Data.Common.DataColumnMapping("State", "State"), New System.Data.Common.DataColumnMapping("ZipCode", "ZipCode"), New System.Data.Common.DataColumnMapping("Country", "Country"), New System.Data.Common.DataColumnMapping("Phone", "Phone"), New System.Data.Common.DataColumnMapping("FAX", "FAX"), New System.Data.Common.DataColumnMapping("Email", "Email")})})
        Me.daSFManufacturer.UpdateCommand = Me.SFManuFacturerUpdCmd
        '
        'SFManufacturerInsCmd
        '
        Me.SFManufacturerInsCmd.CommandText = "dbo.SFManufacturerInsCmd"
        Me.SFManufacturerInsCmd.CommandTimeout = 1500
        Me.SFManufacturerInsCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFManufacturerInsCmd.Connection = Me.dbConnSF
        Me.SFManufacturerInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName"), New System.Data.SqlClient.SqlParameter("@SEKeywords", System.Data.SqlDbType.NText, 1073741823, "SEKeywords"), New System.Data.SqlClient.SqlParameter("@Address1", System.Data.SqlDbType.NVarChar, 100, "Address1"), New System.Data.SqlClient.SqlParameter("@City", System.Data.SqlDbType.NVarChar, 100, "City"), New System.Data.SqlClient.SqlParameter("@State", System.Data.SqlDbType.NVarChar, 100, "State"), New System.Data.SqlClient.SqlParameter("@ZipCode", System.Data.SqlDbType.NVarChar, 10, "ZipCode"), New System.Data.SqlClient.SqlParameter("@Country", System.Data.SqlDbType.NVarChar, 100, "Country"), New System.Data.SqlClient.SqlParameter("@Phone", System.Data.SqlDbType.NVarChar, 25, "Phone"), New System.Data.SqlClient.SqlParameter("@FAX", System.Data.SqlDbType.NVarChar, 25, "FAX"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@Email", System.Data.SqlDbType.NVarChar, 100, "Email")})
        '
        'MMManufacturerInsCmd
        '
        Me.MMManufacturerInsCmd.CommandText = "INSERT INTO CCVendorToSFManufacturer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (Vendor_No, ManufacturerI" & _
            "D)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES     (@Vend" & _
            "or_No,@ManufacturerID)"
        Me.MMManufacturerInsCmd.Connection = Me.dbConnMM
        Me.MMManufacturerInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Vendor_No", System.Data.SqlDbType.Int, 4, "Vendor_No"), New System.Data.SqlClient.SqlParameter("@ManufacturerID", System.Data.SqlDbType.Int, 4, "ManufacturerID")})
        '
        'dbConnMM
        '
        Me.dbConnMM.ConnectionString = "Data Source=dbserver.example;Initial Catalog=MiddleMan;Integrated Security=True"
        Me.dbConnMM.FireInfoMessageEventOnUserErrors = False
        '
        'CCDistinctCategorySelCmd
        '
        Me.CCDistinctCategorySelCmd.CommandText = resources.GetString("CCDistinctCategorySelCmd.CommandText")
        Me.CCDistinctCategorySelCmd.CommandTimeout = 60
        Me.CCDistinctCategorySelCmd.Connection = Me.dbConnCC
        '
        'daCCDistinctCategory
        '
        Me.daCCDistinctCategory.SelectCommand = Me.CCDistinctCategorySelCmd
        Me.daCCDistinctCategory.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "category", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Category_Desc", "Category_Desc")})})
        '
        'SFCategorySelCmd
        '
        Me.SFCategorySelCmd.CommandText = "dbo.SFCategorySelCmd"
        Me.SFCategorySelCmd.CommandTimeout = 60
        Me.SFCategorySelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFCategorySelCmd.Connection = Me.dbConnSF
        Me.SFCategorySelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SFCategoryInsCmd
        '
        Me.SFCategoryInsCmd.CommandText = "dbo.SFCategoryInsCmd"
        Me.SFCategoryInsCmd.CommandTimeout = 1500
        Me.SFCategoryInsCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFCategoryInsCmd.Connection = Me.dbConnSF
        Me.SFCategoryInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@SEKeywords", System.Data.SqlDbType.NText, 1073741823, "SEKeywords"), New System.Data.SqlClient.SqlParameter("@ParentCategoryID", System.Data.SqlDbType.Int, 4, "ParentCategoryID"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName")})
        '
        'SFCategoryUpdCmd
        '
        Me.SFCategoryUpdCmd.CommandText = "dbo.SFCategoryUpdCmd"
        Me.SFCategoryUpdCmd.CommandTimeout = 1500
        Me.SFCategoryUpdCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFCategoryUpdCmd.Connection = Me.dbConnSF
        Me.SFCategoryUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@SEKeywords", System.Data.SqlDbType.NText, 1073741823, "SEKeywords"), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName"), New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int, 4, "CategoryID"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@ParentCategoryID", System.Data.SqlDbType.Int, 4, "ParentCategoryID")})
        '
        'SFCategoryDelCmd
        '
        Me.SFCategoryDelCmd.CommandText = "dbo.SFCategoryDelCmd"
        Me.SFCategoryDelCmd.CommandTimeout = 1500
        Me.SFCategoryDelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFCategoryDelCmd.Connection = Me.dbConnSF
        Me.SFCategoryDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int, 4, "CategoryID")})
        '
        'daSFCategory
        '
        Me.daSFCategory.DeleteCommand = Me.SFCategoryDelCmd
        Me.daSFCategory.InsertCommand = Me.SFCategoryInsCmd
        Me.daSFCategory.SelectCommand = Me.SFCategorySelCmd
        Me.daSFCategory.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFCategorySelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID"), New System.Data.Common.DataColumnMapping("Name", "Name"), New System.Data.Common.DataColumnMapping("SEKeywords", "SEKeywords"), New System.Data.Common.DataColumnMapping("ParentCategoryID", "ParentCategoryID"), New System.Data.Common.DataColumnMapping("SEName", "SEName")})})
        Me.daSFCategory.UpdateCommand = Me.SFCategoryUpdCmd
        '
        'MMCategoryInsCmd
        '
        Me.MMCategoryInsCmd.CommandText = "INSERT INTO CCCategoryToSFCategory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (CategoryNo, CategoryID" & _
            ", CC_DeptNo)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES " & _
            "    (@CategoryNo,@CategoryID,@CC_DeptNo)"
        Me.MMCategoryInsCmd.Connection = Me.dbConnMM
        Me.MMCategoryInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CategoryNo", System.Data.SqlDbType.Int, 4, "CategoryNo"), New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int, 4, "CategoryID"), New System.Data.SqlClient.SqlParameter("@CC_DeptNo", System.Data.SqlDbType.Int, 4, "CC_DeptNo")})
        '
        'GetMM_CategoryID
        '
        Me.GetMM_CategoryID.CommandText = "SELECT TOP 1 CategoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCCategoryToSFCategory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE" & _
            "     (CategoryNo = @CategoryNo)"
        Me.GetMM_CategoryID.Connection = Me.dbConnMM
        Me.GetMM_CategoryID.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CategoryNo", System.Data.SqlDbType.Int, 4, "CategoryNo")})
        '
        'GetCCCategoriesSelCmd
        '
        Me.GetCCCategoriesSelCmd.CommandText = resources.GetString("GetCCCategoriesSelCmd.CommandText")
        Me.GetCCCategoriesSelCmd.CommandTimeout = 60
        Me.GetCCCategoriesSelCmd.Connection = Me.dbConnCC
        '
        'daGetCCCategories
        '
        Me.daGetCCCategories.SelectCommand = Me.GetCCCategoriesSelCmd
        Me.daGetCCCategories.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "category", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Category_No", "Category_No"), New System.Data.Common.DataColumnMapping("SFCategory", "SFCategory"), New System.Data.Common.DataColumnMapping("SFSubCategory", "SFSubCategory"), New System.Data.Common.DataColumnMapping("ParentCategory", "ParentCategory"), New System.Data.Common.DataColumnMapping("dept", "dept")})})
        '
        'MMParentCategoryLUSelCmd
        '
        Me.MMParentCategoryLUSelCmd.CommandText = "SELECT     CategoryNo, CategoryID, CC_DeptNo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCCategoryToSFCateg" & _
            "ory"
        Me.MMParentCategoryLUSelCmd.CommandTimeout = 60
        Me.MMParentCategoryLUSelCmd.Connection = Me.dbConnMM
        '
        'daMMParentCategoryLU
        '
        Me.daMMParentCategoryLU.SelectCommand = Me.MMParentCategoryLUSelCmd
        Me.daMMParentCategoryLU.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "CCCategoryToSFCategory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryNo", "CategoryNo"), New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID"), New System.Data.Common.DataColumnMapping("CC_DeptNo", "CC_DeptNo")})})
        '
        'GetCCHdrProductsSelCmd
        '
        Me.GetCCHdrProductsSelCmd.CommandText = resources.GetString("GetCCHdrProductsSelCmd.CommandText")
        Me.GetCCHdrProductsSelCmd.CommandTimeout = 60
        Me.GetCCHdrProductsSelCmd.Connection = Me.dbConnCC
        '
        'daGetCCHdrProducts
        '
        Me.daGetCCHdrProducts.SelectCommand = Me.GetCCHdrProductsSelCmd
        Me.daGetCCHdrProducts.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "GetCCHdrProductsSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("PLU", "PLU"), New System.Data.Common.DataColumnMapping("Item_no", "Item_no"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("Ext_Desc", "Ext_Desc"), New System.Data.Common.DataColumnMapping("Qty", "Qty"), New System.Data.Common.DataColumnMapping("Price", "Price"), New System.Data.Common.DataColumnMapping("Price_4", "Price_4"), New System.Data.Common.DataColumnMapping("Cost", "Cost"), New System.Data.Common.DataColumnMapping("MatrixPLU", "MatrixPLU"), New System.Data.Common.DataColumnMapping("Colors", "Colors"), New System.Data.Common.DataColumnMapping("Sizes", "Sizes"), New System.Data.Common.DataColumnMapping("Weight", "Weight"), New System.Data.Common.DataColumnMapping("VendorID", "VendorID")})})
        '
        'SFProductsSelCmd
        '
        Me.SFProductsSelCmd.CommandText = "dbo.SFProductsSelCmd"
        Me.SFProductsSelCmd.CommandTimeout = 60
        Me.SFProductsSelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductsSelCmd.Connection = Me.dbConnSF
        Me.SFProductsSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SFProductsInsCmd
        '
        Me.SFProductsInsCmd.CommandText = "dbo.SFProductsInsCmd"
        Me.SFProductsInsCmd.CommandTimeout = 1500
        Me.SFProductsInsCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductsInsCmd.Connection = Me.dbConnSF
        Me.SFProductsInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@Summary", System.Data.SqlDbType.NText, 1073741823, "Summary"), New System.Data.SqlClient.SqlParameter("@Description", System.Data.SqlDbType.NText, 1073741823, "Description"), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 150, "SEName"), New System.Data.SqlClient.SqlParameter("@XmlPackage", System.Data.SqlDbType.NVarChar, 100), New System.Data.SqlClient.SqlParameter("@SKU", System.Data.SqlDbType.NVarChar, 50), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@TrackInventoryBySizeAndColor", System.Data.SqlDbType.TinyInt, 1)})
        '
        'SFProductsUpdCmd
        '
        Me.SFProductsUpdCmd.CommandText = "dbo.SFProductsUpdCmd"
        Me.SFProductsUpdCmd.CommandTimeout = 1500
        Me.SFProductsUpdCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductsUpdCmd.Connection = Me.dbConnSF
        Me.SFProductsUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name"), New System.Data.SqlClient.SqlParameter("@Summary", System.Data.SqlDbType.NText, 1073741823, "Summary"), New System.Data.SqlClient.SqlParameter("@Description", System.Data.SqlDbType.NText, 1073741823, "Description"), New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, "ProductID"), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 150, "SEName"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@SKU", System.Data.SqlDbType.NVarChar, 50)})
        '
        'SFProductsDelCmd
        '
        Me.SFProductsDelCmd.CommandText = "dbo.SFProductsDelCmd"
        Me.SFProductsDelCmd.CommandTimeout = 1500
        Me.SFProductsDelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductsDelCmd.Connection = Me.dbConnSF
        Me.SFProductsDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, "ProductID")})
        '
        'daSFProducts
        '
        Me.daSFProducts.DeleteCommand = Me.SFProductsDelCmd
        Me.daSFProducts.InsertCommand = Me.SFProductsInsCmd
        Me.daSFProducts.SelectCommand = Me.SFProductsSelCmd
        Me.daSFProducts.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFProductsSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ProductID", "ProductID"), New System.Data.Common.DataColumnMapping("Name", "Name"), New System.Data.Common.DataColumnMapping("Summary", "Summary"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("SEName", "SEName")})})
        Me.daSFProducts.UpdateCommand = Me.SFProductsUpdCmd
        '
        'GetCCProductColorsByItemNo
        '
        Me.GetCCProductColorsByItemNo.CommandText = "SELECT DISTINCT MatrixF1 AS Colors" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         MenuItem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (WebAccessib" & _
            "le = 1) AND (LocationNo = 1) AND (Item_no = @ItemNo) AND (MatrixPLU IS NOT NULL)" & _
            ""
        Me.GetCCProductColorsByItemNo.Connection = Me.dbConnCC
        Me.GetCCProductColorsByItemNo.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ItemNo", System.Data.SqlDbType.VarChar, 20, "Item_no")})
        '
        'GetCCProductSizesByItemNo
        '
        Me.GetCCProductSizesByItemNo.CommandText = resources.GetString("GetCCProductSizesByItemNo.CommandText")
        Me.GetCCProductSizesByItemNo.Connection = Me.dbConnCC
        Me.GetCCProductSizesByItemNo.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ItemNo", System.Data.SqlDbType.VarChar, 20, "Item_no")})
        '
        'SFProductVariantSelCmd
        '
        Me.SFProductVariantSelCmd.CommandText = "dbo.SFProductVariantSelCmd"
        Me.SFProductVariantSelCmd.CommandTimeout = 60
        Me.SFProductVariantSelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductVariantSelCmd.Connection = Me.dbConnSF
        Me.SFProductVariantSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SFProductVariantInsCmd
        '
        Me.SFProductVariantInsCmd.CommandText = "dbo.SFProductVariantInsCmd"
        Me.SFProductVariantInsCmd.CommandTimeout = 1500
        Me.SFProductVariantInsCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductVariantInsCmd.Connection = Me.dbConnSF
        Me.SFProductVariantInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@VarProdID", System.Data.SqlDbType.Int, 4, "VarProdID"), New System.Data.SqlClient.SqlParameter("@VarName", System.Data.SqlDbType.NVarChar, 400, "VarName"), New System.Data.SqlClient.SqlParameter("@VarDesc", System.Data.SqlDbType.NText, 1073741823, "VarDesc"), New System.Data.SqlClient.SqlParameter("@Colors", System.Data.SqlDbType.NText, 1073741823, "Colors"), New System.Data.SqlClient.SqlParameter("@ColorSKUModifiers", System.Data.SqlDbType.NText, 1073741823, "ColorSKUModifiers"), New System.Data.SqlClient.SqlParameter("@Sizes", System.Data.SqlDbType.NText, 1073741823, "Sizes"), New System.Data.SqlClient.SqlParameter("@SizeSKUModifiers", System.Data.SqlDbType.NText, 1073741823, "SizeSKUModifiers"), New System.Data.SqlClient.SqlParameter("@Price", System.Data.SqlDbType.Money, 8, "Price"), New System.Data.SqlClient.SqlParameter("@SalePrice", System.Data.SqlDbType.Money, 8, "SalePrice"), New System.Data.SqlClient.SqlParameter("@MSRP", System.Data.SqlDbType.Money, 8, "MSRP"), New System.Data.SqlClient.SqlParameter("@Cost", System.Data.SqlDbType.Money, 8, "Cost"), New System.Data.SqlClient.SqlParameter("@Weight", System.Data.SqlDbType.Money, 8), New System.Data.SqlClient.SqlParameter("@Inventory", System.Data.SqlDbType.Int, 4, "Inventory"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName")})
        '
        'SFProductVariantUpdCmd
        '
        Me.SFProductVariantUpdCmd.CommandText = "dbo.SFProductVariantUpdCmd"
        Me.SFProductVariantUpdCmd.CommandTimeout = 1500
        Me.SFProductVariantUpdCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductVariantUpdCmd.Connection = Me.dbConnSF
        Me.SFProductVariantUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@VarProdID", System.Data.SqlDbType.Int, 4, "VarProdID"), New System.Data.SqlClient.SqlParameter("@VarName", System.Data.SqlDbType.NVarChar, 400, "VarName"), New System.Data.SqlClient.SqlParameter("@VarDesc", System.Data.SqlDbType.NText, 1073741823, "VarDesc"), New System.Data.SqlClient.SqlParameter("@Colors", System.Data.SqlDbType.NText, 1073741823, "Colors"), New System.Data.SqlClient.SqlParameter("@ColorSKUModifiers", System.Data.SqlDbType.NText, 1073741823, "ColorSKUModifiers"), New System.Data.SqlClient.SqlParameter("@Sizes", System.Data.SqlDbType.NText, 1073741823, "Sizes"), New System.Data.SqlClient.SqlParameter("@SizeSKUModifiers", System.Data.SqlDbType.NText, 1073741823, "SizeSKUModifiers"), New System.Data.SqlClient.SqlParameter("@Price", System.Data.SqlDbType.Money, 8, "Price"), New System.Data.SqlClient.SqlParameter("@SalePrice", System.Data.SqlDbType.Money, 8, "SalePrice"), New System.Data.SqlClient.SqlParameter("@MSRP", System.Data.SqlDbType.Money, 8, "MSRP"), New System.Data.SqlClient.SqlParameter("@Cost", System.Data.SqlDbType.Money, 8, "Cost"), New System.Data.SqlClient.SqlParameter("@Weight", System.Data.SqlDbType.Money, 8), New System.Data.SqlClient.SqlParameter("@Inventory", System.Data.SqlDbType.Int, 4, "Inventory"), New System.Data.SqlClient.SqlParameter("@VariantID", System.Data.SqlDbType.Int, 4, "VariantID"), New System.Data.SqlClient.SqlParameter("@Published", System.Data.SqlDbType.TinyInt, 1), New System.Data.SqlClient.SqlParameter("@SEName", System.Data.SqlDbType.NVarChar, 100, "SEName")})
        '
        'SFProductVariantDelCmd
        '
        Me.SFProductVariantDelCmd.CommandText = "dbo.SFProductVariantDelCmd"
        Me.SFProductVariantDelCmd.CommandTimeout = 1500
        Me.SFProductVariantDelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFProductVariantDelCmd.Connection = Me.dbConnSF
        Me.SFProductVariantDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@VarProdID", System.Data.SqlDbType.Int, 4, "VarProdID")})
        '
        'daSFProductVariant
        '
        Me.daSFProductVariant.DeleteCommand = Me.SFProductVariantDelCmd
        Me.daSFProductVariant.InsertCommand = Me.SFProductVariantInsCmd
        Me.daSFProductVariant.SelectCommand = Me.SFProductVariantSelCmd
        Me.daSFProductVariant.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFProductVariantSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("VarProdID", "VarProdID"), New System.Data.Common.DataColumnMapping("VariantID", "VariantID"), New System.Data.Common.DataColumnMapping("VarName", "VarName"), New System.Data.Common.DataColumnMapping("VarDesc", "VarDesc"), New System.Data.Common.DataColumnMapping("Colors", "Colors"), New System.Data.Common.DataColumnMapping("ColorSKUModifiers", "ColorSKUModifiers"), New System.Data.Common.DataColumnMapping("Sizes", "Sizes"), New System.Data.Common.DataColumnMapping("SizeSKUModifiers", "SizeSKUModifiers"), New System.Data.Common.DataColumnMapping("Price", "Price"), New System.Data.Common.DataColumnMapping("SalePrice", "SalePrice"), New System.Data.Common.DataColumnMapping("MSRP", "MSRP"), New System.Data.Common.DataColumnMapping("Cost", "Cost"), New System.Data.Common.DataColumnMapping("Inventory", "Inventory"), New System.Data.Common.DataColumnMapping("SEName", "SEName")})})
        Me.daSFProductVariant.UpdateCommand = Me.SFProductVariantUpdCmd
        '
        'SFProductManufacturerInsCmd
        '
        Me.SFProductManufacturerInsCmd.CommandText = "INSERT INTO ProductManufacturer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (ProductID, ManufacturerID" & _
            ", DisplayOrder)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUE" & _
            "S     (@ProductID,@ManufacturerID, 0)"
        Me.SFProductManufacturerInsCmd.Connection = Me.dbConnSF
        Me.SFProductManufacturerInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, "ProductID"), New System.Data.SqlClient.SqlParameter("@ManufacturerID", System.Data.SqlDbType.Int, 4, "ManufacturerID")})
        '
        'MMProductRefInsCmd
        '
        Me.MMProductRefInsCmd.CommandText = "INSERT INTO CCMenuItemToSFInventory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (CC_PLU, SF_ProductID" & _
            ", SF_ProdVariantID, SF_InventoryID, Qty)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES     (@CC_P" & _
            "LU,@SF_ProductID,@SF_ProdVariantID,@SF_InventoryID,@Qty)"
        Me.MMProductRefInsCmd.Connection = Me.dbConnMM
        Me.MMProductRefInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CC_PLU", System.Data.SqlDbType.VarChar, 25, "CC_PLU"), New System.Data.SqlClient.SqlParameter("@SF_ProductID", System.Data.SqlDbType.Int, 4, "SF_ProductID"), New System.Data.SqlClient.SqlParameter("@SF_ProdVariantID", System.Data.SqlDbType.Int, 4, "SF_ProdVariantID"), New System.Data.SqlClient.SqlParameter("@SF_InventoryID", System.Data.SqlDbType.Int, 4, "SF_InventoryID"), New System.Data.SqlClient.SqlParameter("@Qty", System.Data.SqlDbType.Int, 4, "Qty")})
        '
        'GetCCSubProductsSelCmd
        '
        Me.GetCCSubProductsSelCmd.CommandText = resources.GetString("GetCCSubProductsSelCmd.CommandText")
        Me.GetCCSubProductsSelCmd.CommandTimeout = 60
        Me.GetCCSubProductsSelCmd.Connection = Me.dbConnCC
        '
        'daGetCCSubProducts
        '
        Me.daGetCCSubProducts.SelectCommand = Me.GetCCSubProductsSelCmd
        Me.daGetCCSubProducts.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "GetCCSubProductsSelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("PLU", "PLU"), New System.Data.Common.DataColumnMapping("Item_no", "Item_no"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("Ext_Desc", "Ext_Desc"), New System.Data.Common.DataColumnMapping("Qty", "Qty"), New System.Data.Common.DataColumnMapping("Price", "Price"), New System.Data.Common.DataColumnMapping("Price_4", "Price_4"), New System.Data.Common.DataColumnMapping("Cost", "Cost"), New System.Data.Common.DataColumnMapping("MatrixPLU", "MatrixPLU"), New System.Data.Common.DataColumnMapping("Weight", "Weight"), New System.Data.Common.DataColumnMapping("VendorID", "VendorID")})})
        '
        'SFinventorySelCmd
        '
        Me.SFinventorySelCmd.CommandText = "dbo.SFInventorySelCmd"
        Me.SFinventorySelCmd.CommandTimeout = 60
        Me.SFinventorySelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFinventorySelCmd.Connection = Me.dbConnSF
        Me.SFinventorySelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SFinventoryInsCmd
        '
        Me.SFinventoryInsCmd.CommandText = "dbo.SFInventoryInsCmd"
        Me.SFinventoryInsCmd.CommandTimeout = 1500
        Me.SFinventoryInsCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFinventoryInsCmd.Connection = Me.dbConnSF
        Me.SFinventoryInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@VariantID", System.Data.SqlDbType.Int, 4, "VariantID"), New System.Data.SqlClient.SqlParameter("@Color", System.Data.SqlDbType.NVarChar, 100, "Color"), New System.Data.SqlClient.SqlParameter("@Size", System.Data.SqlDbType.NVarChar, 100, "Size"), New System.Data.SqlClient.SqlParameter("@Quan", System.Data.SqlDbType.Int, 4, "Quan"), New System.Data.SqlClient.SqlParameter("@VendorFullSKU", System.Data.SqlDbType.NVarChar, 50, "VendorFullSKU"), New System.Data.SqlClient.SqlParameter("@WeightDelta", System.Data.SqlDbType.Money, 8, "WeightDelta")})
        '
        'SFinventoryUpdCmd
        '
        Me.SFinventoryUpdCmd.CommandText = "dbo.SFInventoryUpdCmd"
        Me.SFinventoryUpdCmd.CommandTimeout = 1500
        Me.SFinventoryUpdCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFinventoryUpdCmd.Connection = Me.dbConnSF
        Me.SFinventoryUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@VariantID", System.Data.SqlDbType.Int, 4, "VariantID"), New System.Data.SqlClient.SqlParameter("@Color", System.Data.SqlDbType.NVarChar, 100, "Color"), New System.Data.SqlClient.SqlParameter("@Size", System.Data.SqlDbType.NVarChar, 100, "Size"), New System.Data.SqlClient.SqlParameter("@Quan", System.Data.SqlDbType.Int, 4, "Quan"), New System.Data.SqlClient.SqlParameter("@VendorFullSKU", System.Data.SqlDbType.NVarChar, 50, "VendorFullSKU"), New System.Data.SqlClient.SqlParameter("@WeightDelta", System.Data.SqlDbType.Money, 8, "WeightDelta"), New System.Data.SqlClient.SqlParameter("@InventoryID", System.Data.SqlDbType.Int, 4, "InventoryID")})
        '
        'SFinventoryDelCmd
        '
        Me.SFinventoryDelCmd.CommandText = "dbo.SFInventoryDelCmd"
        Me.SFinventoryDelCmd.CommandTimeout = 1500
        Me.SFinventoryDelCmd.CommandType = System.Data.CommandType.StoredProcedure
        Me.SFinventoryDelCmd.Connection = Me.dbConnSF
        Me.SFinventoryDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@InventoryID", System.Data.SqlDbType.Int, 4, "InventoryID")})
        '
        'daSFinventory
        '
        Me.daSFinventory.DeleteCommand = Me.SFinventoryDelCmd
        Me.daSFinventory.InsertCommand = Me.SFinventoryInsCmd
        Me.daSFinventory.SelectCommand = Me.SFinventorySelCmd
        Me.daSFinventory.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFInventorySelCmd", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("InventoryID", "InventoryID"), New System.Data.Common.DataColumnMapping("VariantID", "VariantID"), New System.Data.Common.DataColumnMapping("Color", "Color"), New System.Data.Common.DataColumnMapping("Size", "Size"), New System.Data.Common.DataColumnMapping("Quan", "Quan"), New System.Data.Common.DataColumnMapping("VendorFullSKU", "VendorFullSKU"), New System.Data.Common.DataColumnMapping("WeightDelta", "WeightDelta")})})
        Me.daSFinventory.UpdateCommand = Me.SFinventoryUpdCmd
        '
        'MMSFProductIDLUSelCmd
        '
        Me.MMSFProductIDLUSelCmd.CommandText = "SELECT     SF_ProductID, CC_PLU, SF_ProdVariantID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCMenuItemToSFInventor" & _
            "y"
        Me.MMSFProductIDLUSelCmd.Connection = Me.dbConnMM
        '
        'MMManufacturerLUSelCmd
        '
        Me.MMManufacturerLUSelCmd.CommandText = "SELECT     ManufacturerID, Vendor_No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCVendorToSFManufacturer"
        Me.MMManufacturerLUSelCmd.CommandTimeout = 60
        Me.MMManufacturerLUSelCmd.Connection = Me.dbConnMM
        '
        'daMMManufacturerLU
        '
        Me.daMMManufacturerLU.SelectCommand = Me.MMManufacturerLUSelCmd
        Me.daMMManufacturerLU.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "CCCategoryToSFCategory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID")})})
        '
        'MMPLUProdLUSelCmd
        '
        Me.MMPLUProdLUSelCmd.CommandText = "SELECT     CC_PLU, SF_ProductID, SF_ProdVariantID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCMenuItemToSFInventor" & _
            "y" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (CC_PLU = @CC_PLU)"
        Me.MMPLUProdLUSelCmd.CommandTimeout = 60
        Me.MMPLUProdLUSelCmd.Connection = Me.dbConnMM
        Me.MMPLUProdLUSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CC_PLU", System.Data.SqlDbType.VarChar, 25, "CC_PLU")})
        '
        'daMMPLUProdLU
        '
        Me.daMMPLUProdLU.SelectCommand = Me.MMPLUProdLUSelCmd
        Me.daMMPLUProdLU.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "CCMenuItemToSFInventory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CC_PLU", "CC_PLU"), New System.Data.Common.DataColumnMapping("SF_ProductID", "SF_ProductID"), New System.Data.Common.DataColumnMapping("SF_ProdVariantID", "SF_ProdVariantID")})})
        '
        'GetChgSubCategoriesSelCmd
        '
        Me.GetChgSubCategoriesSelCmd.CommandText = resources.GetString("GetChgSubCategoriesSelCmd.CommandText")
        Me.GetChgSubCategoriesSelCmd.CommandTimeout = 60
        Me.GetChgSubCategoriesSelCmd.Connection = Me.dbConnCC
        '
        'daGetChgSubCategories
        '
        Me.daGetChgSubCategories.SelectCommand = Me.GetChgSubCategoriesSelCmd
        Me.daGetChgSubCategories.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "category", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Category_No", "Category_No"), New System.Data.Common.DataColumnMapping("SFCategory", "SFCategory"), New System.Data.Common.DataColumnMapping("SFSubCategory", "SFSubCategory"), New System.Data.Common.DataColumnMapping("ParentCategory", "ParentCategory"), New System.Data.Common.DataColumnMapping("Dept", "Dept")})})
        '
        'GetChgHdrCategoriesSelCmd
        '
        Me.GetChgHdrCategoriesSelCmd.CommandText = resources.GetString("GetChgHdrCategoriesSelCmd.CommandText")
        Me.GetChgHdrCategoriesSelCmd.CommandTimeout = 60
        Me.GetChgHdrCategoriesSelCmd.Connection = Me.dbConnCC
        '
        'daGetChgHdrCategories
        '
        Me.daGetChgHdrCategories.SelectCommand = Me.GetChgHdrCategoriesSelCmd
        Me.daGetChgHdrCategories.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "category", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Category_No", "Category_No"), New System.Data.Common.DataColumnMapping("Category_Desc", "Category_Desc")})})
        '
        'GetChgVendorsSelCmd
        '
        Me.GetChgVendorsSelCmd.CommandText = resources.GetString("GetChgVendorsSelCmd.CommandText")
        Me.GetChgVendorsSelCmd.CommandTimeout = 1500
        Me.GetChgVendorsSelCmd.Connection = Me.dbConnCC
        '
        'daGetChgVendors
        '
        Me.daGetChgVendors.SelectCommand = Me.GetChgVendorsSelCmd
        Me.daGetChgVendors.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "vendors", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Vendor_No", "Vendor_No"), New System.Data.Common.DataColumnMapping("Vendor_Name", "Vendor_Name"), New System.Data.Common.DataColumnMapping("Vendor_Street", "Vendor_Street"), New System.Data.Common.DataColumnMapping("Vendor_City", "Vendor_City"), New System.Data.Common.DataColumnMapping("Vendor_State", "Vendor_State"), New System.Data.Common.DataColumnMapping("Vendor_Zip", "Vendor_Zip"), New System.Data.Common.DataColumnMapping("VendorCountry", "VendorCountry"), New System.Data.Common.DataColumnMapping("PhoneNo", "PhoneNo"), New System.Data.Common.DataColumnMapping("FaxNo", "FaxNo"), New System.Data.Common.DataColumnMapping("Email_Add", "Email_Add")})})
        '
        'GetChgSubProductsSelCmd
        '
        Me.GetChgSubProductsSelCmd.CommandText = resources.GetString("GetChgSubProductsSelCmd.CommandText")
        Me.GetChgSubProductsSelCmd.CommandTimeout = 60
        Me.GetChgSubProductsSelCmd.Connection = Me.dbConnCC
        '
        'daGetChgSubProducts
        '
        Me.daGetChgSubProducts.SelectCommand = Me.GetChgSubProductsSelCmd
        Me.daGetChgSubProducts.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "MenuItem", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("PLU", "PLU"), New System.Data.Common.DataColumnMapping("Item_no", "Item_no"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("Ext_Desc", "Ext_Desc"), New System.Data.Common.DataColumnMapping("Qty", "Qty"), New System.Data.Common.DataColumnMapping("Price", "Price"), New System.Data.Common.DataColumnMapping("Price_4", "Price_4"), New System.Data.Common.DataColumnMapping("Cost", "Cost"), New System.Data.Common.DataColumnMapping("MatrixPLU", "MatrixPLU"), New System.Data.Common.DataColumnMapping("Colors", "Colors"), New System.Data.Common.DataColumnMapping("Sizes", "Sizes"), New System.Data.Common.DataColumnMapping("Weight", "Weight"), New System.Data.Common.DataColumnMapping("VendorID", "VendorID"), New System.Data.Common.DataColumnMapping("SF_ProductID", "SF_ProductID"), New System.Data.Common.DataColumnMapping("SF_ProdVariantID", "SF_ProdVariantID"), New System.Data.Common.DataColumnMapping("ItemType", "ItemType"), New System.Data.Common.DataColumnMapping("SF_InventoryID", "SF_InventoryID")})})
        '
        'GetChgHdrProductsSelCmd
        '
        Me.GetChgHdrProductsSelCmd.CommandText = resources.GetString("GetChgHdrProductsSelCmd.CommandText")
        Me.GetChgHdrProductsSelCmd.CommandTimeout = 600
        Me.GetChgHdrProductsSelCmd.Connection = Me.dbConnCC
        '
        'daGetChgHdrProducts
        '
        Me.daGetChgHdrProducts.SelectCommand = Me.GetChgHdrProductsSelCmd
        '
        'SFColorSizeByProdVarUpdCmd
        '
        Me.SFColorSizeByProdVarUpdCmd.CommandText = "UPDATE    ProductVariant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET              Colors = @Colors, ColorSKUMod" & _
            "ifiers = @Colors, Sizes = @Sizes, SizeSKUModifiers = @Sizes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHE" & _
            "RE     (VariantID = @VariantID)"
        Me.SFColorSizeByProdVarUpdCmd.Connection = Me.dbConnSF
        Me.SFColorSizeByProdVarUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Colors", System.Data.SqlDbType.NText, 1073741823, "Colors"), New System.Data.SqlClient.SqlParameter("@Sizes", System.Data.SqlDbType.NText, 1073741823, "Sizes"), New System.Data.SqlClient.SqlParameter("@VariantID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "VariantID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SFProductCategoryInsCmd
        '
        Me.SFProductCategoryInsCmd.CommandText = "INSERT INTO ProductCategory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (ProductID, CategoryID, Dis" & _
            "playOrder)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES   " & _
            "  (@ProductID,@CategoryID, 0)"
        Me.SFProductCategoryInsCmd.Connection = Me.dbConnSF
        Me.SFProductCategoryInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, "ProductID"), New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int, 4, "CategoryID")})
        '
        'SFProductManufacturerUpdCmd
        '
        Me.SFProductManufacturerUpdCmd.CommandText = "UPDATE    ProductManufacturer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET              ManufacturerID = @Manufactur" & _
            "erID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (ProductID = @Produ" & _
            "ctID)"
        Me.SFProductManufacturerUpdCmd.Connection = Me.dbConnSF
        Me.SFProductManufacturerUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ManufacturerID", System.Data.SqlDbType.Int, 4, "ManufacturerID"), New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProductID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SFProductCategoryUpdCmd
        '
        Me.SFProductCategoryUpdCmd.CommandText = "UPDATE    ProductCategory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET              CategoryID = @CategoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHE" & _
            "RE     (ProductID = @ProductID)"
        Me.SFProductCategoryUpdCmd.Connection = Me.dbConnSF
        Me.SFProductCategoryUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int, 4, "CategoryID"), New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProductID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'MMCategoryLUSelCmd
        '
        Me.MMCategoryLUSelCmd.CommandText = "SELECT     CategoryNo, CategoryID, CC_DeptNo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CCCategoryToSFCateg" & _
            "ory"
        Me.MMCategoryLUSelCmd.CommandTimeout = 60
        Me.MMCategoryLUSelCmd.Connection = Me.dbConnMM
        '
        'daMMCategoryLU
        '
        Me.daMMCategoryLU.SelectCommand = Me.MMCategoryLUSelCmd
        Me.daMMCategoryLU.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "CCCategoryToSFCategory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryNo", "CategoryNo"), New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID")})})
        '
        'GetOldProdIDSelCmd
        '
        Me.GetOldProdIDSelCmd.CommandText = "SELECT     Name, ProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Product AS p"
        Me.GetOldProdIDSelCmd.CommandTimeout = 60
        Me.GetOldProdIDSelCmd.Connection = Me.dbConnSF
        '
        'daGetOldProdID
        '
        Me.daGetOldProdID.InsertCommand = Me.GetOldProdIDInsCmd
        Me.daGetOldProdID.SelectCommand = Me.GetOldProdIDSelCmd
        Me.daGetOldProdID.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Inventory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("VendorFullSKU", "VendorFullSKU"), New System.Data.Common.DataColumnMapping("ProductID", "ProductID")})})
        '
        'GetOldProdIDInsCmd
        '
        Me.GetOldProdIDInsCmd.CommandText = "INSERT INTO SFImageLU" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (ProductName, OldProductID" & _
            ")" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES     (@Name,@OldProductID" & _
            ")"
        Me.GetOldProdIDInsCmd.Connection = Me.dbConnMM
        Me.GetOldProdIDInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.VarChar, 400, "ProductName"), New System.Data.SqlClient.SqlParameter("@OldProductID", System.Data.SqlDbType.Int, 4, "OldProductID")})
        '
        'SFImageLUUpdCmd
        '
        Me.SFImageLUUpdCmd.CommandText = "UPDATE    SFImageLU" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET              NewProductID = @SFProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHER" & _
            "E     (ProductName = @Name)"
        Me.SFImageLUUpdCmd.Connection = Me.dbConnMM
        Me.SFImageLUUpdCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@SFProductID", System.Data.SqlDbType.Int, 4, "NewProductID"), New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.VarChar, 400, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ProductName", System.Data.DataRowVersion.Original, Nothing)})
        '
        'GetImageProdID
        '
        Me.GetImageProdID.CommandText = "SELECT     TOP (1) NewProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         SFImageLU" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (OldProductID = @OldProduct" & _
            "ID) AND (NewProductID <> 0)"
        Me.GetImageProdID.CommandTimeout = 60
        Me.GetImageProdID.Connection = Me.dbConnMM
        Me.GetImageProdID.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@OldProductID", System.Data.SqlDbType.Int, 4, "OldProductID")})
        '
        'daGetImageProdID
        '
        Me.daGetImageProdID.SelectCommand = Me.GetImageProdID
        Me.daGetImageProdID.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SFImageLU", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("NewProductID", "NewProductID")})})
        '
        'RemoveRogueSFManufacturerSelCmd
        '
        Me.RemoveRogueSFManufacturerSelCmd.CommandText = resources.GetString("RemoveRogueSFManufacturerSelCmd.CommandText")
        Me.RemoveRogueSFManufacturerSelCmd.CommandTimeout = 60
        Me.RemoveRogueSFManufacturerSelCmd.Connection = Me.dbConnMM
        '
        'daRemoveRogueSFManufacturer
        '
        Me.daRemoveRogueSFManufacturer.SelectCommand = Me.RemoveRogueSFManufacturerSelCmd
        Me.daRemoveRogueSFManufacturer.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Manufacturer", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ManufacturerID", "ManufacturerID")})})
        '
        'RemoveRogueSFCategorySelCmd
        '
        Me.RemoveRogueSFCategorySelCmd.CommandText = "SELECT  sf.CategoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM    .Category sf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE" & Global.Microsoft.VisualBasic.ChrW(9) & " sf.Ca" & _
            "tegoryID NOT IN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "  (SELECT     mm.CategoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "FROM          Midd" & _
            "leMan.dbo.CCCategoryToSFCategory mm)"
        Me.RemoveRogueSFCategorySelCmd.CommandTimeout = 60
        Me.RemoveRogueSFCategorySelCmd.Connection = Me.dbConnMM
        '
        'daRemoveRogueSFCategory
        '
        Me.daRemoveRogueSFCategory.SelectCommand = Me.RemoveRogueSFCategorySelCmd
        Me.daRemoveRogueSFCategory.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Category", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID")})})
        '
        'RemoveRogueSFProductVarSelCmd
        '
        Me.RemoveRogueSFProductVarSelCmd.CommandText = "SELECT  sf.VariantID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM    .ProductVariant sf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE" & Global.Microsoft.VisualBasic.ChrW(9) & " sf.VariantI" & _
            "D NOT IN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "  (SELECT     mm.SF_ProdVariantID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "FROM          Mi" & _
            "ddleMan.dbo.CCMenuItemToSFInventory mm)"
        Me.RemoveRogueSFProductVarSelCmd.CommandTimeout = 60
        Me.RemoveRogueSFProductVarSelCmd.Connection = Me.dbConnMM
        '
        'daRemoveRogueSFProductVar
        '
        Me.daRemoveRogueSFProductVar.SelectCommand = Me.RemoveRogueSFProductVarSelCmd
        Me.daRemoveRogueSFProductVar.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "ProductVariant", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("VariantID", "VariantID")})})
        '
        'RemoveRogueSFProductSelCmd
        '
        Me.RemoveRogueSFProductSelCmd.CommandText = "SELECT  sf.ProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM    .Product sf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE" & Global.Microsoft.VisualBasic.ChrW(9) & " sf.Product" & _
            "ID NOT IN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "  (SELECT     mm.SF_ProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "FROM          Mi" & _
            "ddleMan.dbo.CCMenuItemToSFInventory mm)"
        Me.RemoveRogueSFProductSelCmd.CommandTimeout = 60
        Me.RemoveRogueSFProductSelCmd.Connection = Me.dbConnMM
        '
        'daRemoveRogueSFProduct
        '
        Me.daRemoveRogueSFProduct.SelectCommand = Me.RemoveRogueSFProductSelCmd
        Me.daRemoveRogueSFProduct.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Product", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ProductID", "ProductID")})})
        '
        'RemoveRogueSFInventoryFillSelCmd
        '
        Me.RemoveRogueSFInventoryFillSelCmd.CommandText = "SELECT  sf.InventoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM    .Inventory sf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE" & Global.Microsoft.VisualBasic.ChrW(9) & " sf.Inv" & _
            "entoryID NOT IN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "  (SELECT     mm.SF_InventoryID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "FROM          Midd" & _
            "leMan.dbo.CCMenuItemToSFInventory mm)"
        Me.RemoveRogueSFInventoryFillSelCmd.CommandTimeout = 60
        Me.RemoveRogueSFInventoryFillSelCmd.Connection = Me.dbConnMM
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "DELETE FROM [AspDotNetStorefront].[dbo].[Inventory] WHERE (([InventoryID] = @Ori" & _
            "ginal_InventoryID))"
        Me.SqlDeleteCommand1.Connection = Me.dbConnSF
        Me.SqlDeleteCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Original_InventoryID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "InventoryID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'daRemoveRogueSFInventory
        '
        Me.daRemoveRogueSFInventory.DeleteCommand = Me.SqlDeleteCommand1
        Me.daRemoveRogueSFInventory.SelectCommand = Me.RemoveRogueSFInventoryFillSelCmd
        Me.daRemoveRogueSFInventory.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Inventory", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("InventoryID", "InventoryID")})})
        '
        'GetSFProdIDLUSelCmd
        '
        Me.GetSFProdIDLUSelCmd.CommandText = "SELECT     ProductID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Product AS p" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     " & _
            "(Name = @Name)"
        Me.GetSFProdIDLUSelCmd.Connection = Me.dbConnSF
        Me.GetSFProdIDLUSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 400, "Name")})
        '
        'GetProductQtySelCmd
        '
        Me.GetProductQtySelCmd.CommandText = "SELECT     SUM(Start + Recvd - Sold) AS Qty" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         MenuItem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (MatrixPLU = @PLU) AND (L" & _
            "ocationNo = 1)"
        Me.GetProductQtySelCmd.Connection = Me.dbConnCC
        Me.GetProductQtySelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PLU", System.Data.SqlDbType.VarChar, 25, "MatrixPLU")})
        '
        'MiddleManProdInvDelCmd
        '
        Me.MiddleManProdInvDelCmd.CommandText = "DELETE FROM CCMenuItemToSFInventory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (CC_PLU = @PLU)"
        Me.MiddleManProdInvDelCmd.Connection = Me.dbConnMM
        Me.MiddleManProdInvDelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PLU", System.Data.SqlDbType.VarChar, 25, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CC_PLU", System.Data.DataRowVersion.Original, Nothing)})
        '
        'TransDataInsCmd
        '
        Me.TransDataInsCmd.CommandText = resources.GetString("TransDataInsCmd.CommandText")
        Me.TransDataInsCmd.Connection = Me.dbConnMM
        Me.TransDataInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CompareDuration", System.Data.SqlDbType.VarChar, 8, "CompareDuration"), New System.Data.SqlClient.SqlParameter("@InsertDuration", System.Data.SqlDbType.VarChar, 8, "InsertDuration"), New System.Data.SqlClient.SqlParameter("@UpdateDuration", System.Data.SqlDbType.VarChar, 8, "UpdateDuration"), New System.Data.SqlClient.SqlParameter("@DeleteDuration", System.Data.SqlDbType.VarChar, 8, "DeleteDuration"), New System.Data.SqlClient.SqlParameter("@ManInsert", System.Data.SqlDbType.Int, 4, "ManInsert"), New System.Data.SqlClient.SqlParameter("@ManUpdate", System.Data.SqlDbType.Int, 4, "ManUpdate"), New System.Data.SqlClient.SqlParameter("@ManDelete", System.Data.SqlDbType.Int, 4, "ManDelete"), New System.Data.SqlClient.SqlParameter("@CatInsert", System.Data.SqlDbType.Int, 4, "CatInsert"), New System.Data.SqlClient.SqlParameter("@CatUpdate", System.Data.SqlDbType.Int, 4, "CatUpdate"), New System.Data.SqlClient.SqlParameter("@CatDelete", System.Data.SqlDbType.Int, 4, "CatDelete"), New System.Data.SqlClient.SqlParameter("@ProdInsert", System.Data.SqlDbType.Int, 4, "ProdInsert"), New System.Data.SqlClient.SqlParameter("@ProdUpdate", System.Data.SqlDbType.Int, 4, "ProdUpdate"), New System.Data.SqlClient.SqlParameter("@ProdDelete", System.Data.SqlDbType.Int, 4, "ProdDelete"), New System.Data.SqlClient.SqlParameter("@InvInsert", System.Data.SqlDbType.Int, 4, "InvInsert"), New System.Data.SqlClient.SqlParameter("@InvUpdate", System.Data.SqlDbType.Int, 4, "InvUpdate"), New System.Data.SqlClient.SqlParameter("@InvDelete", System.Data.SqlDbType.Int, 4, "InvDelete")})
        '
        'ErrorLogInsCmd
        '
        Me.ErrorLogInsCmd.CommandText = "INSERT INTO ErrorLog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      (ErrorMsg)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES     (@ErrorM" & _
            "sg)"
        Me.ErrorLogInsCmd.Connection = Me.dbConnMM
        Me.ErrorLogInsCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@ErrorMsg", System.Data.SqlDbType.NText, 1073741823, "ErrorMsg")})
        '
        'GetChgHdrUpdSelCmd
        '
        Me.GetChgHdrUpdSelCmd.CommandText = resources.GetString("GetChgHdrUpdSelCmd.CommandText")
        Me.GetChgHdrUpdSelCmd.Connection = Me.dbConnCC
        Me.GetChgHdrUpdSelCmd.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@PLU", System.Data.SqlDbType.[Variant], 1024, "PLU")})
        '
        'GetChgSubUpdSelCmd
        '
        Me.GetChgSubUpdSelCmd.CommandText = resources.GetString("GetChgSubUpdSelCmd.CommandText")
        Me.GetChgSubUpdSelCmd.Connection = Me.dbConnCC
        '
        'InventoryUpdateSelCmd
        '
        Me.InventoryUpdateSelCmd.CommandText = resources.GetString("InventoryUpdateSelCmd.CommandText")
        Me.InventoryUpdateSelCmd.Connection = Me.dbConnSF
        '
        'GetLastTransactionSelCmd
        '
        Me.GetLastTransactionSelCmd.CommandText = "SELECT     MAX(CreatedOn) AS LastTran" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         TransactionData"
        Me.GetLastTransactionSelCmd.Connection = Me.dbConnMM
        '
        'MailingListSelCmd
        '
        Me.MailingListSelCmd.CommandText = "SELECT     FirstName, LastName, Email" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Customer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (OkToE" & _
            "mail = 1) AND (IsAdmin = 0) AND (Email <> '') AND (Email IS NOT NULL)"
        Me.MailingListSelCmd.Connection = Me.dbConnSF
        '
        'daMailingList
        '
        Me.daMailingList.SelectCommand = Me.MailingListSelCmd
        Me.daMailingList.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Customer", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("FirstName", "FirstName"), New System.Data.Common.DataColumnMapping("LastName", "LastName"), New System.Data.Common.DataColumnMapping("Email", "Email")})})
        '
        'AspDotNetStorefrontDataSet1
        '
        Me.AspDotNetStorefrontDataSet1.DataSetName = "AspDotNetStorefrontDataSet1"
        Me.AspDotNetStorefrontDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AspDotNetStorefrontDataSet
        '
        Me.AspDotNetStorefrontDataSet.DataSetName = "AspDotNetStorefrontDataSet"
        Me.AspDotNetStorefrontDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SectionBindingSource
        '
        Me.SectionBindingSource.DataMember = "Section"
        Me.SectionBindingSource.DataSource = Me.DsSFsection
        '
        'DsSFsection
        '
        Me.DsSFsection.DataSetName = "dsSFsection"
        Me.DsSFsection.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CyvoLioMMDataSet
        '
        Me.CyvoLioMMDataSet.DataSetName = "CyvoLioMMDataSet"
        Me.CyvoLioMMDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SectionTableAdapter
        '
        Me.SectionTableAdapter.ClearBeforeFill = True
        '
        'DsMMParentCategoryLU
        '
        Me.DsMMParentCategoryLU.DataSetName = "MMParentCategoryLU"
        Me.DsMMParentCategoryLU.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsMMPLUProdLU
        '
        Me.DsMMPLUProdLU.DataSetName = "MMPLUProdLU"
        Me.DsMMPLUProdLU.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsCCMMProducts
        '
        Me.DsCCMMProducts.DataSetName = "CCMMProducts"
        Me.DsCCMMProducts.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsMMManufacturerLU
        '
        Me.DsMMManufacturerLU.DataSetName = "MMManufacturerLU"
        Me.DsMMManufacturerLU.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsMMCategoryLU
        '
        Me.DsMMCategoryLU.DataSetName = "MMCategoryLU"
        Me.DsMMCategoryLU.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsMailingList
        '
        Me.DsMailingList.DataSetName = "MailingList"
        Me.DsMailingList.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Upsship1
        '
        Me.Upsship1.About = "Shipping Integrator V4 [Build 4335]"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.MidnightBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1005, 700)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "symeDor 2.3"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvOrderItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gbxActionDuration.ResumeLayout(False)
        Me.gbxActionDuration.PerformLayout()
        Me.gbxInventory.ResumeLayout(False)
        Me.gbxInventory.PerformLayout()
        Me.gbxProduct.ResumeLayout(False)
        Me.gbxProduct.PerformLayout()
        Me.gbxManufacturer.ResumeLayout(False)
        Me.gbxManufacturer.PerformLayout()
        Me.gbxCategory.ResumeLayout(False)
        Me.gbxCategory.PerformLayout()
        CType(Me.dgvNotImported, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AspDotNetStorefrontDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AspDotNetStorefrontDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSFsection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CyvoLioMMDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMMParentCategoryLU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMMPLUProdLU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCCMMProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMMManufacturerLU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMMCategoryLU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMailingList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
