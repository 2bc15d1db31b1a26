Option Strict Off
Option Explicit On

'''<summary>
'''Typed DataSet for the MiddleMan lookup of a CallaNex PLU's storefront ids (daMMPLUProdLU,
'''MMPLUProdLUSelCmd). Its first table is CCMenuItemToSFInventory, the name the adapter maps
'''"Table" to, so Fill lands in Tables(0); the columns keep the SELECT's order, because
'''InsertInventory reads the product id at index 1 and the variant id at index 2.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Public Class DsMMPLUProdLU
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "DsMMPLUProdLU"
        Dim table As Global.System.Data.DataTable = Me.Tables.Add("CCMenuItemToSFInventory")
        table.Columns.Add("CC_PLU", GetType(String)).MaxLength = 25
        table.Columns.Add("SF_ProductID", GetType(Integer))
        table.Columns.Add("SF_ProdVariantID", GetType(Integer))
    End Sub
End Class
