Option Strict Off
Option Explicit On

'''<summary>
'''Typed DataSet over the CallaNex MenuItem table, as
'''Dev_CallaNexDataSetTableAdapters.MenuItemTableAdapter fills and updates it (columns and types
'''from that adapter's mapping and parameters).
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Public Class Dev_CallaNexDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "Dev_CallaNexDataSet"
        Me.Tables.Add(New MenuItemDataTable)
    End Sub

    Public Class MenuItemDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("MenuItem")
            Me.Columns.Add("PLU", GetType(String))
            Me.Columns.Add("Item_no", GetType(String))
            Me.Columns.Add("Dept", GetType(Integer))
            Me.Columns.Add("Description", GetType(String))
            Me.Columns.Add("Ext_Desc", GetType(String))
            Me.Columns.Add("Price", GetType(Decimal))
            Me.Columns.Add("Price_2", GetType(Decimal))
            Me.Columns.Add("Start", GetType(Double))
            Me.Columns.Add("Cost", GetType(Decimal))
            Me.Columns.Add("ItemType", GetType(String))
            Me.Columns.Add("MatrixDef", GetType(Integer))
            Me.Columns.Add("MatrixPLU", GetType(String))
            Me.Columns.Add("MatrixF1", GetType(String))
            Me.Columns.Add("MatrixF2", GetType(String))
            Me.Columns.Add("Weight", GetType(String))
        End Sub
    End Class
End Class
