' Copies catalogue items that have no mapping yet into the SF storefront database and records each
' one in the MM mapping table. InsertProducts selects the unmapped items; for each one it inserts
' a product, then manufacturer and category links, then a variant, then a mapping row that ties
' the PLU to the new ids. The manufacturer and category ids come from datasets filled before the
' transactions start. Matrix stock, colours and sizes come from queries on the separate dbConnCC
' connection. All SF inserts share one transaction and all MM inserts another, and the Finally
' block commits both or rolls both back.
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every selected row was inserted. The NOT EXISTS clause skips PLUs
    ''' that already have a mapping row, so a rollback leaves those items to be picked up on the
    ''' next run.
    ''' </summary>
    Private Function InsertProducts() As Boolean
        Dim trnSF As SqlTransaction
        Dim trnMM As SqlTransaction
        Dim strPLU As String = ""

        'FILL DataSets
        GetCCHdrProductsSelCmd.CommandText = "SELECT PLU, Item_no, Description, Ext_Desc, Start + Recvd - Sold AS Qty, Price, Price_4, " & _
                                                    "Cost, MatrixF1 AS Colors, MatrixF2 AS Sizes, MatrixPLU, Weight, " & _
                                                    "Primary_Vendor AS VendorID, Dept, " & _
                                                    "REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(RTRIM(Description), ' ', '-'), ',', ''), '&', 'AND'), '/', '-'), CHAR(39), ''), '.', '') AS SEName, " & _
                                                    "ItemType, WebAccessible " & _
                                              "FROM CallaNex.dbo.MenuItem AS mi " & _
                                              "WHERE (MatrixF1 IS NULL) " & _
                                              "AND (MatrixF2 IS NULL) " & _
                                              "AND (Item_no IS NOT NULL) " & _
                                              "AND (LocationNo = 1) " & _
                                              "AND (ItemType <> 'MatrixSub') " & _
                                              "AND NOT EXISTS " & _
                                                          "(SELECT CC_PLU " & _
                                                           "FROM MiddleMan.dbo.CCMenuItemToSFInventory AS mm " & _
                                                           "WHERE CC_PLU = mi.PLU)"
        ' SEName is built from Description in this order: RTRIM, spaces to '-', commas removed,
        ' '&' to 'AND', '/' to '-', apostrophes and dots removed. For example "Tee, S/M & Co."
        ' becomes "Tee-S-M-AND-Co".
        daGetCCHdrProducts.Fill(dsGetCCHdrProducts)
        ' The count is taken before any insert runs, so it is the number of rows selected, not the
        ' number inserted.
        intProductsInsert = dsGetCCHdrProducts.Tables(0).Rows.Count
        ' Both lookup datasets are filled here, before dbConnMM is opened below, so lookups inside
        ' the loop need no query on that connection.
        daMMManufacturerLU.Fill(DsMMManufacturerLU)
        daMMCategoryLU.Fill(DsMMCategoryLU)

        Try
            'OPEN DBCONNECTIONS
            dbConnSF.Open()
            dbConnMM.Open()

            'DECLARE TRANSACTIONS
            trnSF = dbConnSF.BeginTransaction
            trnMM = dbConnMM.BeginTransaction

            For Each colProducts As DataRow In dsGetCCHdrProducts.Tables(0).Rows
                Dim intProductID As Integer = 0
                Dim intVariantID As Integer
                Dim strColors As String = ""
                Dim strSizes As String = ""
                intVariantID = 0

                'ADD ROW TO SF.dbo.Product
                SFProductsInsCmd.Parameters("@Name").Value = colProducts("Description")
                SFProductsInsCmd.Parameters("@Summary").Value = colProducts("Ext_Desc")
                SFProductsInsCmd.Parameters("@Description").Value = colProducts("Ext_Desc")
                SFProductsInsCmd.Parameters("@SEName").Value = colProducts("SEName")
                SFProductsInsCmd.Parameters("@SKU").Value = colProducts("PLU")
                SFProductsInsCmd.Parameters("@Published").Value = colProducts("WebAccessible")
                ' This default is overwritten in both branches below.
                SFProductsInsCmd.Parameters("@TrackInventoryBySizeAndColor").Value = 0
                SFProductsInsCmd.Parameters("@XmlPackage").Value = "product.simpleproduct.xml.config"
                If colProducts("ItemType") = "Matrix" Then
                    SFProductsInsCmd.Parameters("@TrackInventoryBySizeAndColor").Value = 1
                    SFProductVariantInsCmd.Parameters("@Inventory").Value = GetProductQty(colProducts("PLU"))
                Else
                    SFProductsInsCmd.Parameters("@TrackInventoryBySizeAndColor").Value = 0
                    SFProductVariantInsCmd.Parameters("@Inventory").Value = colProducts("Qty")
                End If

                SFProductsInsCmd.Transaction = trnSF
                SFProductsInsCmd.ExecuteNonQuery()
                ' The id returned by the insert procedure links the manufacturer row, the category
                ' row, the variant and the MM row.
                intProductID = CType(SFProductsInsCmd.Parameters("@RETURN_VALUE").Value, Integer)

                'ADD ROW TO SF.dbo.ManufacturerProduct and SF.dbo.CategoryProduct
                If colProducts("ItemType") = "Matrix" Or colProducts("ItemType") = "Standard" Then
                    SFProductManufacturerInsCmd.Parameters("@ProductID").Value = intProductID
                    ' A vendor with no mapping gives ManufacturerID 0, and the row is inserted
                    ' anyway.
                    SFProductManufacturerInsCmd.Parameters("@ManufacturerID").Value = Convert.ToInt32(GetMMManufacturer(colProducts("VendorID")))
                    SFProductManufacturerInsCmd.Transaction = trnSF
                    SFProductManufacturerInsCmd.ExecuteNonQuery()

                    SFProductCategoryInsCmd.Parameters("@ProductID").Value = intProductID
                    ' A NULL Dept skips the lookup and gives CategoryID 0. A Dept with no mapping
                    ' also gives 0.
                    If colProducts("Dept") Is DBNull.Value Then
                        SFProductCategoryInsCmd.Parameters("@CategoryID").Value = 0
                    Else
                        SFProductCategoryInsCmd.Parameters("@CategoryID").Value = Convert.ToInt32(GetMMCategory(colProducts("Dept")))
                    End If
                    SFProductCategoryInsCmd.Transaction = trnSF
                    SFProductCategoryInsCmd.ExecuteNonQuery()

                End If

                'SET VALUES FOR ProductVariant INSERT
                strPLU = colProducts("PLU")
                ' Both lists are looked up by Item_no and are also used as the SKU modifiers. An
                ' item with no sub items gets "" for each.
                strColors = GetCCProductColors(colProducts("Item_no"))
                strSizes = GetCCProductSizes(colProducts("Item_no"))

                'ADD ROW TO SF.dbo.ProductVariant - NAME AND DESCRIPTION ARE IDENTICAL TO PRODUCT
                SFProductVariantInsCmd.Parameters("@VarProdID").Value = intProductID
                SFProductVariantInsCmd.Parameters("@VarName").Value = colProducts("Description")
                SFProductVariantInsCmd.Parameters("@VarDesc").Value = colProducts("Ext_Desc")
                SFProductVariantInsCmd.Parameters("@Colors").Value = strColors
                SFProductVariantInsCmd.Parameters("@ColorSKUModifiers").Value = strColors
                SFProductVariantInsCmd.Parameters("@Sizes").Value = strSizes
                SFProductVariantInsCmd.Parameters("@SizeSKUModifiers").Value = strSizes
                SFProductVariantInsCmd.Parameters("@Published").Value = colProducts("WebAccessible")
                SFProductVariantInsCmd.Parameters("@SEName").Value = colProducts("SEName")
                ' Price, SalePrice, MSRP and Cost all fall back to "0.00" when Price is NULL;
                ' otherwise each one takes its own column.
                If colProducts("Price") Is DBNull.Value Then
                    SFProductVariantInsCmd.Parameters("@Price").Value = "0.00"
                Else
                    SFProductVariantInsCmd.Parameters("@Price").Value = colProducts("Price")
                End If
                If colProducts("Price") Is DBNull.Value Then
                    SFProductVariantInsCmd.Parameters("@SalePrice").Value = "0.00"
                Else
                    SFProductVariantInsCmd.Parameters("@SalePrice").Value = colProducts("Price_4")
                End If
                If colProducts("Price") Is DBNull.Value Then
                    SFProductVariantInsCmd.Parameters("@MSRP").Value = "0.00"
                Else
                    SFProductVariantInsCmd.Parameters("@MSRP").Value = colProducts("Price")
                End If
                If colProducts("Price") Is DBNull.Value Then
                    SFProductVariantInsCmd.Parameters("@Cost").Value = "0.00"
                Else
                    SFProductVariantInsCmd.Parameters("@Cost").Value = colProducts("Cost")
                End If
                If colProducts("Weight") Is DBNull.Value Then
                    SFProductVariantInsCmd.Parameters("@Weight").Value = "0.00"
                Else
                    SFProductVariantInsCmd.Parameters("@Weight").Value = colProducts("Weight")
                End If
                SFProductVariantInsCmd.Transaction = trnSF
                SFProductVariantInsCmd.ExecuteNonQuery()
                ' The variant id returned here is stored in the mapping row below.
                intVariantID = CType(SFProductVariantInsCmd.Parameters("@RETURN_VALUE").Value, Integer)

                'ADD ROW TO MM
                MMProductRefInsCmd.Parameters("@CC_PLU").Value = colProducts("PLU")
                MMProductRefInsCmd.Parameters("@SF_ProductID").Value = intProductID
                MMProductRefInsCmd.Parameters("@SF_ProdVariantID").Value = intVariantID
                MMProductRefInsCmd.Parameters("@SF_InventoryID").Value = 0
                ' Negative stock is stored as 0. For example, Start 5 + Recvd 0 - Sold 7 = -2,
                ' which is stored as 0. For non-Matrix items the variant's @Inventory still
                ' received the raw Qty.
                If Convert.ToInt32(colProducts("Qty")) < 0 Then
                    MMProductRefInsCmd.Parameters("@Qty").Value = 0
                Else
                    MMProductRefInsCmd.Parameters("@Qty").Value = colProducts("Qty")
                End If
                MMProductRefInsCmd.Transaction = trnMM
                MMProductRefInsCmd.ExecuteNonQuery()


            Next

            'CLEAR DATAROW
            dsGetCCHdrProducts.Clear()

            'SET RETURN VALUE
            InsertProducts = True
        Catch ex As Exception
            ' The False result set below is what makes the Finally block roll back.
            MsgBox(ex.ToString)
            SendEmail("sync-alerts@mail.example", "sync-alerts@mail.example", "CallaNex-To-AspDotNetStorefront error", "Product Insert: " & ex.Message)
            LogError(ex.ToString)
            InsertProducts = False
        Finally
            Try
                ' The function's own return value decides the outcome: commit SF and then MM, or
                ' roll both back.
                If InsertProducts Then
                    trnSF.Commit()
                    trnMM.Commit()
                Else
                    ' The Nothing checks cover a failure in Open or BeginTransaction, which
                    ' happens before the transactions exist.
                    If trnSF IsNot Nothing Then trnSF.Rollback()
                    If trnMM IsNot Nothing Then trnMM.Rollback()
                End If
            Finally
                ' This is an inner Finally, so both connections close even if Commit or Rollback
                ' throws.
                dbConnSF.Close()
                If trnSF IsNot Nothing Then trnSF.Dispose()
                dbConnMM.Close()
                If trnMM IsNot Nothing Then trnMM.Dispose()
            End Try
        End Try
    End Function

#Region "Product Lookups"

    ''' <summary>
    ''' Stock of a Matrix item: the sum of Start + Recvd - Sold over its sub items at location 1.
    ''' With no sub items the sum is NULL, which counts as 0.
    ''' </summary>
    Private Function GetProductQty(ByVal objPLU As Object) As Integer

        ' The command object is shared, so each call overwrites the previous PLU.
        GetProductQtySelCmd.Parameters("@PLU").Value = objPLU

        ' The fill adapters open and close dbConnCC themselves, so it is closed here and opened
        ' for this one query.
        Try
            dbConnCC.Open()
            Dim objQty As Object = GetProductQtySelCmd.ExecuteScalar()
            ' ExecuteScalar returns Nothing when the query returns no row, and that case also
            ' gives 0.
            If objQty Is Nothing OrElse objQty Is DBNull.Value Then
                Return 0
            End If
            Return Convert.ToInt32(objQty)
        Finally
            dbConnCC.Close()
        End Try

    End Function

    ''' <summary>
    ''' The storefront ManufacturerID mapped to a CallaNex vendor, 0 when the vendor has none.
    ''' </summary>
    Private Function GetMMManufacturer(ByVal objVendorNo As Object) As Integer

        ' The manufacturer mapping is read from the member named CCCategoryToSFCategory on
        ' DsMMManufacturerLU.
        Return GetMMLookup(DsMMManufacturerLU.CCCategoryToSFCategory, "Vendor_No", objVendorNo, "ManufacturerID")

    End Function

    ''' <summary>
    ''' The storefront CategoryID mapped to a CallaNex department (CC_DeptNo), 0 when it has none.
    ''' </summary>
    Private Function GetMMCategory(ByVal objDept As Object) As Integer

        Return GetMMLookup(DsMMCategoryLU.CCCategoryToSFCategory, "CC_DeptNo", objDept, "CategoryID")

    End Function

    ''' <summary>
    ''' Looks a CallaNex key up in a MiddleMan mapping table and returns the storefront id beside
    ''' it, or 0. The callers fill the tables just before their loops; a query on dbConnMM would
    ''' need the transaction they hold open there.
    ''' </summary>
    Private Function GetMMLookup(ByVal dtLookup As DataTable, ByVal strKeyColumn As String, ByVal objKey As Object, ByVal strIDColumn As String) As Integer

        ' This is a linear scan; the first matching row wins. Both sides are compared as strings,
        ' so an integer key 7 matches a stored "7".
        For Each drLookup As DataRow In dtLookup.Rows
            If Convert.ToString(drLookup(strKeyColumn)) = Convert.ToString(objKey) Then
                Return Convert.ToInt32(drLookup(strIDColumn))
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' The colours of an item number's web sub items, comma separated, e.g. "Red,Blue".
    ''' </summary>
    Private Function GetCCProductColors(ByVal objItemNo As Object) As String

        ' The parameter stays set on the shared command after the call.
        GetCCProductColorsByItemNo.Parameters("@ItemNo").Value = objItemNo

        Return GetCCProductOptions(GetCCProductColorsByItemNo)

    End Function

    ''' <summary>
    ''' The sizes of an item number's web sub items, comma separated, e.g. "S,M,L".
    ''' </summary>
    Private Function GetCCProductSizes(ByVal objItemNo As Object) As String

        GetCCProductSizesByItemNo.Parameters("@ItemNo").Value = objItemNo

        Return GetCCProductOptions(GetCCProductSizesByItemNo)

    End Function

    ''' <summary>
    ''' Joins the values of a one-column CallaNex query with commas, leaving NULLs out. No rows
    ''' give "". The adapter opens and closes dbConnCC itself.
    ''' </summary>
    Private Function GetCCProductOptions(ByVal cmdOptions As SqlCommand) As String

        ' A new table is made on each call, so rows from earlier items do not build up.
        Dim dtOptions As New DataTable
        Dim lstOptions As New List(Of String)
        Dim daOptions As New SqlDataAdapter(cmdOptions)

        daOptions.Fill(dtOptions)
        For Each drOption As DataRow In dtOptions.Rows
            ' For example, rows Red, NULL, Blue give "Red,Blue".
            If Not drOption(0) Is DBNull.Value Then
                lstOptions.Add(drOption(0).ToString)
            End If
        Next

        ' An empty list joins to "", which is stored as the variant's colours or sizes.
        Return String.Join(",", lstOptions)

    End Function

#End Region

End Class
