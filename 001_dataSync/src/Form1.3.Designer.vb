Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtTimeLeft As System.Windows.Forms.TextBox
    Friend WithEvents btnMarkOrderShipped As System.Windows.Forms.Button
    Friend WithEvents dgvOrderItems As System.Windows.Forms.DataGridView
    Friend WithEvents ItemDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemPLU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTimeLeft As System.Windows.Forms.Label

    Friend WithEvents GetCCVendorsSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents dbConnCC As System.Data.SqlClient.SqlConnection
    Friend WithEvents daGetCCVendors As System.Data.SqlClient.SqlDataAdapter

    Friend WithEvents SFManuFacturerSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFManuFacturerUpdCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFManuFacturerDelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daSFManufacturer As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SFManufacturerInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents dbConnSF As System.Data.SqlClient.SqlConnection

    Friend WithEvents MMManufacturerInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents dbConnMM As System.Data.SqlClient.SqlConnection
    Friend WithEvents CCDistinctCategorySelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daCCDistinctCategory As System.Data.SqlClient.SqlDataAdapter

    Friend WithEvents SFCategorySelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFCategoryInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFCategoryUpdCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFCategoryDelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daSFCategory As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents MMCategoryInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetMM_CategoryID As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetCCCategoriesSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daGetCCCategories As System.Data.SqlClient.SqlDataAdapter

    Friend WithEvents MMParentCategoryLUSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daMMParentCategoryLU As System.Data.SqlClient.SqlDataAdapter

    Friend WithEvents GetCCHdrProductsSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daGetCCHdrProducts As System.Data.SqlClient.SqlDataAdapter

    Friend WithEvents SFProductsSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductsInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductsUpdCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductsDelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daSFProducts As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents GetCCProductColorsByItemNo As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetCCProductSizesByItemNo As System.Data.SqlClient.SqlCommand

    Friend WithEvents SFProductVariantSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductVariantInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductVariantUpdCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFProductVariantDelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daSFProductVariant As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SFProductManufacturerInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents MMProductRefInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents GetCCSubProductsSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daGetCCSubProducts As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SFinventorySelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFinventoryInsCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFinventoryUpdCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents SFinventoryDelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents daSFinventory As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents DsMMParentCategoryLU As dataSync.DsMMParentCategoryLU
    Friend WithEvents MMSFProductIDLUSelCmd As System.Data.SqlClient.SqlCommand
    Friend WithEvents MMManufacturerLUSelCmd As System.Data.SqlClient.SqlCommand
End Class
