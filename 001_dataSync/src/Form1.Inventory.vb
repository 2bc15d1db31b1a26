' Copies source product rows into a storefront database and keeps a mapping database in step with
' it. The work runs over two shared connections, dbConnSF and dbConnMM, and each connection has
' its own transaction. InsertInventory reads header and child item rows and resolves each one to a
' storefront product and variant through a PLU lookup. It then inserts an inventory row on the
' storefront side and records the mapping, or lists the item in dsNotImported for the grid.
' UpdateProducts takes already-mapped items changed since dtLastExecuted, rewrites their product,
' manufacturer and variant data, and stores the resulting quantity back in the mapping table. Each
' function opens and closes the connections itself and commits both transactions only when its
' whole loop finished without an exception.
#Region "Imports"

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports nsoftware.InShip
Imports System.Web
Imports Microsoft.Web.Services3
Imports System.ComponentModel
Imports System.Web.Services

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Module Level Variable Declarations"

#End Region

#Region "Controls"

#End Region

#Region "Product Subroutine"


#Region "Product Inventory Insert"

    ''' <summary>
    ''' Returns True only when both loops ran without an exception, in which case both transactions
    ''' are committed in the Finally block; otherwise both are rolled back and it returns False.
    ''' </summary>
    Private Function InsertInventory() As Boolean

        Dim blnSuccess As Boolean
        Dim intProductID As Integer
        Dim intInventoryID As Integer
        Dim intVariantID As Integer
        Dim trnProductsUpdate As SqlTransaction
        Dim trnProductuVariantUpdate As SqlTransaction
        Dim rowDr3 As DataRow

        ' The three-column table is built only when dsNotImported has no tables. Later calls add
        ' to the same table, and nothing in this function clears it, so skipped items gather
        ' across runs.
        If dsNotImported.Tables.Count = 0 Then
            Dim TblNotImported = dsNotImported.Tables.Add("NotImported")
            TblNotImported.Columns.Add("PLU")
            TblNotImported.Columns.Add("Description")
            TblNotImported.Columns.Add("Ext_Desc")
        End If

        ' Fill appends to rows already present, so both datasets are cleared first to keep rows
        ' from an earlier run out of this pass.
        dsGetCCHdrProducts.Clear()
        dsGetCCSubProducts.Clear()
        daGetCCSubProducts.Fill(dsGetCCSubProducts)
        daGetCCHdrProducts.Fill(dsGetCCHdrProducts)

        ' Count of fetched rows, set before processing starts, so it reflects what was read even
        ' if the run later fails.
        intInventoryInsert = dsGetCCHdrProducts.Tables(0).Rows.Count + dsGetCCSubProducts.Tables(0).Rows.Count

        Try

            ' The connections are opened inside the Try so that an open failure reaches the Catch
            ' and Finally. A transaction that was never begun stays Nothing and is skipped by the
            ' guarded Rollback and Dispose calls.
            dbConnSF.Open()
            dbConnMM.Open()

            ' Storefront inserts run in trnProductuVariantUpdate, and lookups and mapping writes
            ' run in trnProductsUpdate. A failure on any row therefore rolls back the work of
            ' every row on both sides.
            trnProductuVariantUpdate = dbConnSF.BeginTransaction()
            trnProductsUpdate = dbConnMM.BeginTransaction()

            '######################################################
            '## Process Update Foreach for Callanex Child Products
            '######################################################

            Dim dr1 As DataRow
            Dim dr2 As DataRow

            ' Child rows are handled first. Each is resolved to a product and variant, given an
            ' inventory row, and then either mapped or listed as not imported.
            For Each dr1 In dsGetCCSubProducts.Tables(0).Rows

                ' Each row looks its ids up afresh, so none is kept from an earlier row.
                intProductID = 0
                intVariantID = 0

                ' The lookup tries MatrixPLU, then Item_No, then PLU, and stops at the first key
                ' that returns a row. The command is attached to trnProductsUpdate before every
                ' Fill so each attempt runs inside that transaction.
                MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr1("MatrixPLU")
                MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                daMMPLUProdLU.Fill(DsMMPLUProdLU)

                ' Fill adds to DsMMPLUProdLU without clearing it, so an empty table here means the
                ' MatrixPLU attempt found nothing and the next key can be tried against the same
                ' table.
                If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then

                    MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr1("Item_No")
                    MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                    daMMPLUProdLU.Fill(DsMMPLUProdLU)

                    If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                        MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr1("PLU")
                        MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                        daMMPLUProdLU.Fill(DsMMPLUProdLU)
                    End If
                    If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                        intProductID = 0
                    Else
                        ' Column 1 of the lookup row holds the product ID and column 2 the variant
                        ' ID. A variant of 0 falls back to the product ID, so a row (…, 57, 0)
                        ' gives product 57 and variant 57, while (…, 57, 112) gives variant 112.
                        intProductID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                        If DsMMPLUProdLU.Tables(0).Rows(0)(2) = 0 Then
                            intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                        Else
                            intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(2)
                        End If
                    End If

                Else

                    ' The product ID was reset to 0 for this row, so this branch runs the
                    ' MatrixPLU lookup again and takes the product ID from the first row of the
                    ' table.
                    If intProductID = 0 Then

                        MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr1("MatrixPLU")
                        MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                        daMMPLUProdLU.Fill(DsMMPLUProdLU)
                        If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                            intProductID = 0
                        Else
                            intProductID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                        End If
                    End If

                    ' Same variant rule as above: column 2 when it is non-zero, otherwise column
                    ' 1.
                    If DsMMPLUProdLU.Tables(0).Rows(0)(2) = 0 Then
                        intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                    Else
                        intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(2)
                    End If

                End If

                ' Clearing here keeps Rows(0) tied to the current item; without it, the next row's
                ' lookups would see this row's match first.
                DsMMPLUProdLU.Clear()

                ' The inventory row is inserted even when no product was found, in which case the
                ' variant ID sent is 0.
                SFinventoryInsCmd.Parameters("@VariantID").Value = intVariantID
                SFinventoryInsCmd.Parameters("@Color").Value = dr1("Colors")
                SFinventoryInsCmd.Parameters("@Size").Value = dr1("Sizes")

                ' Negative stock is sent as 0, so a Qty of -3 is stored as 0 while 7 passes
                ' unchanged. Convert.ToInt32 throws on a DBNull Qty, which sends the whole run to
                ' the Catch.
                If Convert.ToInt32(dr1("Qty")) < 0 Then
                    SFinventoryInsCmd.Parameters("@Quan").Value = 0
                Else

                    SFinventoryInsCmd.Parameters("@Quan").Value = dr1("Qty")

                End If

                SFinventoryInsCmd.Parameters("@VendorFullSKU").Value = dr1("PLU")

                ' A missing weight is sent as the text "0.00" instead of DBNull.
                If dr1("Weight") Is DBNull.Value Then
                    SFinventoryInsCmd.Parameters("@WeightDelta").Value = "0.00"
                Else
                    SFinventoryInsCmd.Parameters("@WeightDelta").Value = dr1("Weight")
                End If

                SFinventoryInsCmd.Transaction = trnProductuVariantUpdate
                SFinventoryInsCmd.ExecuteNonQuery()
                ' The insert's return value is read from the RETURN_VALUE parameter after
                ' execution and kept as the inventory ID for the mapping row below.
                intInventoryID = SFinventoryInsCmd.Parameters("@RETURN_VALUE").Value

                ' Only items with a resolved product get a mapping row. Its Qty uses the same
                ' clamp to zero as the inventory insert.
                If intProductID > 0 Then
                    MMProductRefInsCmd.Parameters("@CC_PLU").Value = dr1("PLU")
                    MMProductRefInsCmd.Parameters("@SF_ProductID").Value = intProductID
                    MMProductRefInsCmd.Parameters("@SF_ProdVariantID").Value = intVariantID
                    MMProductRefInsCmd.Parameters("@SF_InventoryID").Value = intInventoryID

                    If Convert.ToInt32(dr1("Qty")) < 0 Then
                        MMProductRefInsCmd.Parameters("@Qty").Value = 0
                    Else
                        MMProductRefInsCmd.Parameters("@Qty").Value = dr1("Qty")
                    End If

                    MMProductRefInsCmd.Transaction = trnProductsUpdate
                    MMProductRefInsCmd.ExecuteNonQuery()

                Else


                    ' Unresolved items are recorded by PLU and both descriptions so they can be
                    ' shown in the grid after the run.
                    rowDr3 = dsNotImported.Tables(0).NewRow()
                    rowDr3("PLU") = dr1("PLU")
                    rowDr3("Description") = dr1("Description")
                    rowDr3("Ext_Desc") = dr1("Ext_Desc")
                    dsNotImported.Tables(0).Rows.Add(rowDr3)

                End If


            Next

            '######################################################
            '## Process Update For each for Each HDR Product 
            '######################################################

            For Each dr2 In dsGetCCHdrProducts.Tables(0).Rows

                ' Only header rows whose ItemType is "Standard" are processed. Every other header
                ' row is skipped and is not listed as not imported.
                If dr2("ItemType") = "Standard" Then

                    intProductID = 0
                    intVariantID = 0

                    ' Same three-key lookup and variant rule as in the child loop.
                    MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr2("MatrixPLU")
                    MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                    daMMPLUProdLU.Fill(DsMMPLUProdLU)

                    If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then

                        MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr2("Item_No")
                        MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                        daMMPLUProdLU.Fill(DsMMPLUProdLU)

                        If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                            MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr2("PLU")
                            MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                            daMMPLUProdLU.Fill(DsMMPLUProdLU)
                        End If
                        If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                            intProductID = 0
                        Else
                            intProductID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                            If DsMMPLUProdLU.Tables(0).Rows(0)(2) = 0 Then
                                intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                            Else
                                intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(2)
                            End If
                        End If

                    Else

                        If intProductID = 0 Then

                            MMPLUProdLUSelCmd.Parameters("@CC_PLU").Value = dr2("MatrixPLU")
                            MMPLUProdLUSelCmd.Transaction = trnProductsUpdate
                            daMMPLUProdLU.Fill(DsMMPLUProdLU)
                            If DsMMPLUProdLU.Tables(0).Rows.Count = 0 Then
                                intProductID = 0
                            Else
                                intProductID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                            End If
                        End If

                        If DsMMPLUProdLU.Tables(0).Rows(0)(2) = 0 Then
                            intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(1)
                        Else
                            intVariantID = DsMMPLUProdLU.Tables(0).Rows(0)(2)
                        End If

                    End If

                    ' Cleared for the same reason as in the child loop, so the next header row's
                    ' lookups start from an empty table.
                    DsMMPLUProdLU.Clear()

                    SFinventoryInsCmd.Parameters("@VariantID").Value = intVariantID
                    SFinventoryInsCmd.Parameters("@Color").Value = dr2("Colors")
                    SFinventoryInsCmd.Parameters("@Size").Value = dr2("Sizes")
                    ' Here Qty goes to the inventory insert as read, negative values included;
                    ' only the mapping Qty below is clamped to zero.
                    SFinventoryInsCmd.Parameters("@Quan").Value = dr2("Qty")
                    SFinventoryInsCmd.Parameters("@VendorFullSKU").Value = dr2("PLU")

                    If dr2("Weight") Is DBNull.Value Then
                        SFinventoryInsCmd.Parameters("@WeightDelta").Value = "0.00"
                    Else
                        SFinventoryInsCmd.Parameters("@WeightDelta").Value = dr2("Weight")
                    End If


                    SFinventoryInsCmd.Transaction = trnProductuVariantUpdate
                    SFinventoryInsCmd.ExecuteNonQuery()
                    intInventoryID = SFinventoryInsCmd.Parameters("@RETURN_VALUE").Value

                    If intProductID > 0 Then
                        MMProductRefInsCmd.Parameters("@CC_PLU").Value = dr2("PLU")
                        MMProductRefInsCmd.Parameters("@SF_ProductID").Value = intProductID
                        MMProductRefInsCmd.Parameters("@SF_ProdVariantID").Value = intVariantID
                        MMProductRefInsCmd.Parameters("@SF_InventoryID").Value = intInventoryID

                        If Convert.ToInt32(dr2("Qty")) < 0 Then
                            MMProductRefInsCmd.Parameters("@Qty").Value = 0
                        Else
                            MMProductRefInsCmd.Parameters("@Qty").Value = dr2("Qty")
                        End If

                        MMProductRefInsCmd.Transaction = trnProductsUpdate
                        MMProductRefInsCmd.ExecuteNonQuery()
                        ' Mapped header items also get an image lookup update keyed by storefront
                        ' product ID and named with the item's Description, run in
                        ' trnProductsUpdate.
                        SFImageLUUpdCmd.Parameters("@Name").Value = dr2("Description")
                        SFImageLUUpdCmd.Parameters("@SFProductID").Value = intProductID
                        SFImageLUUpdCmd.Transaction = trnProductsUpdate
                        SFImageLUUpdCmd.ExecuteNonQuery()
                    Else
                        rowDr3 = dsNotImported.Tables(0).NewRow()
                        rowDr3("PLU") = dr2("PLU")
                        rowDr3("Description") = dr2("Description")
                        rowDr3("Ext_Desc") = dr2("Ext_Desc")
                        dsNotImported.Tables(0).Rows.Add(rowDr3)
                    End If

                End If

            Next

            ' Only the header dataset is emptied here. The child dataset keeps its rows until the
            ' next call clears both at the start.
            dsGetCCHdrProducts.Clear()

            ' Set only after both loops complete. The Finally block reads this flag to choose
            ' between commit and rollback.
            blnSuccess = True

            ' On success the grid is bound to the not-imported table so the user can see which
            ' items had no product.
            lblDataGrid.Text = "Inventory Items not Imported"
            dgvNotImported.DataSource = dsNotImported
            dgvNotImported.DataMember = dsNotImported.Tables(0).TableName


        Catch ex As Exception

            ' The exception message is sent through SendEmail and the full exception written
            ' through LogError; the rollback itself happens in the Finally block.
            SendEmail("sync-alerts@store.example", "sync-alerts@store.example", "CallaNex-To-AspDotNetStorefront error", "Inventory Insert: " & ex.Message)

            LogError(ex.ToString)
            blnSuccess = False

        Finally

            ' The storefront transaction commits before the mapping transaction. When the run
            ' failed, both are rolled back, and the Nothing checks cover a failure before
            ' BeginTransaction.
            If blnSuccess Then
                trnProductuVariantUpdate.Commit()
                trnProductsUpdate.Commit()
            Else
                If trnProductuVariantUpdate IsNot Nothing Then trnProductuVariantUpdate.Rollback()
                If trnProductsUpdate IsNot Nothing Then trnProductsUpdate.Rollback()
            End If

            ' Both connections are closed and disposed on every path, after their transactions
            ' have been finished.
            dbConnSF.Close()
            dbConnSF.Dispose()
            If trnProductuVariantUpdate IsNot Nothing Then trnProductuVariantUpdate.Dispose()

            dbConnMM.Close()
            dbConnMM.Dispose()
            If trnProductsUpdate IsNot Nothing Then trnProductsUpdate.Dispose()

        End Try

        ' The result mirrors blnSuccess.
        If blnSuccess Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "Update Products"

    ''' <summary>
    ''' Rewrites storefront records for already-mapped items changed since dtLastExecuted, then
    ''' writes each item's resulting stock into the mapping table. Returns True only when every row
    ''' went through and both transactions were committed.
    ''' </summary>
    Private Function UpdateProducts() As Boolean

        Dim blnSuccess As Boolean
        Dim trnProductsUpdate As SqlTransaction
        Dim trnProductVariantUpdate As SqlTransaction

        Dim Colors As String = ""
        Dim Sizes As String = ""
        ' Declared outside the Try so the error message can name the product and variant being
        ' processed when a row fails.
        Dim intProductID As Integer = 0
        Dim intVariantID As Integer = 0

        Dim ds1 As DataSet
        Dim dt1 As DataTable
        Dim ds2 As DataSet

        ds1 = New DataSet()
        dt1 = New DataTable()
        ds2 = New DataSet()
        ds2.Clear()

        ' ---------------------------Get Callanex products that have changed--------------

        GetChgHdrProductsSelCmd.CommandText = "SELECT mi.PLU, mi.Item_no, mi.Description, mi.Ext_Desc, mi.Start + mi.Recvd - mi.Sold AS Qty," & _
                    " mi.Price, mi.Price_4, mi.Cost, mi.Weight, mi.Primary_Vendor AS VendorID, mm.SF_ProductID, mm.SF_ProdVariantID," & _
                    " mi.ItemType, mm.SF_InventoryID, mi.Dept," & _
                    " REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(RTRIM(mi.Description), ' ', '-'), ',', ''), '&', 'AND'), '/', '-'), CHAR(39), ''), '.', '') AS SEName, mi.WebAccessible," & _
                    " mi2.Description AS Description2,mi2.Ext_desc AS Ext_desc2,REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(RTRIM(mi2.Description), ' ', '-'), ',', ''), '&', 'AND'), '/', '-'), CHAR(39), ''), '.', '') AS SEName2" & _
                    " FROM Callanex.dbo.MenuItem AS mi" & _
                    " INNER JOIN MiddleMan.dbo.CCMenuItemToSFInventory AS mm" & _
                    " ON mi.PLU = mm.CC_PLU" & _
                    " INNER JOIN [REMSF].RalteRen.dbo.Product AS sfp" & _
                    " ON sfp.ProductID = mm.SF_ProductID" & _
                    " INNER JOIN [REMSF].RalteRen.dbo.ProductVariant AS sfpv" & _
                    " ON sfpv.VariantID = mm.SF_ProdVariantID" & _
                    " AND sfp.ProductID = sfpv.ProductID" & _
                    " LEFT JOIN Callanex.dbo.MenuItem AS mi2" & _
                    " ON mi.Item_no = mi2.Item_no" & _
                    " AND mi2.ItemType = 'Matrix'" & _
                    " WHERE mi.LastModified >= @LastExecuted"
        ' The query above returns only items changed on or after @LastExecuted that also have a
        ' mapping row, an existing storefront product and a matching variant of that product,
        ' because of the three inner joins. The left join adds the Matrix row with the same
        ' Item_no, whose columns are DBNull when there is none. Clearing first matters because the
        ' command is reused, and AddWithValue would otherwise add a second @LastExecuted.
        GetChgHdrProductsSelCmd.Parameters.Clear()
        ' In the query, Qty is Start + Recvd - Sold, so 10 + 5 - 20 gives -5. SEName trims the
        ' description, turns spaces and slashes into hyphens and "&" into "AND", and drops commas,
        ' apostrophes and periods, so "Men's T-Shirt, Blue." becomes "Mens-T-Shirt-Blue".
        GetChgHdrProductsSelCmd.Parameters.AddWithValue("@LastExecuted", dtLastExecuted)

        ' This fetch and the two lookup fills below run before the Try, so an exception from them
        ' reaches the caller directly, before any transaction exists.
        daGetChgHdrProducts.Fill(ds2)


        intProductsUpdate = ds2.Tables(0).Rows.Count

        ' Manufacturer and category lookup tables are filled once, before the loop.
        daMMManufacturerLU.Fill(DsMMManufacturerLU)

        daMMCategoryLU.Fill(DsMMCategoryLU)

        ' The outer Try/Finally commits or rolls back and closes the connections. The inner
        ' Try/Catch reports the failing row and clears blnSuccess.
        Try

            Try

                dbConnSF.Open()
                dbConnMM.Open()

                trnProductVariantUpdate = dbConnSF.BeginTransaction()
                trnProductsUpdate = dbConnMM.BeginTransaction()

                '---------------------------------- Process Update Foreach Products -----------------------------------

                Dim dr1 As DataRow
                Dim intInventory As Integer

                For Each dr1 In ds2.Tables(0).Rows
                    ' See if Product has Inventory
                    intInventory = 0
                    ' The IDs come straight from the mapping columns in the query, with no lookup.
                    intProductID = dr1("SF_ProductID")

                    intVariantID = dr1("SF_ProdVariantID")

                    '---------------------Update Products table----------------------

                    If dr1("ItemType") = "MatrixSub" Then

                        ' For MatrixSub rows, name, descriptions and SEName come from the related
                        ' Matrix row (the columns ending in 2), so sub-items carry their parent's
                        ' text; other rows use their own.
                        SFProductsUpdCmd.Parameters("@Name").Value = dr1("Description2")
                        SFProductsUpdCmd.Parameters("@Summary").Value = dr1("Ext_Desc2")
                        SFProductsUpdCmd.Parameters("@Description").Value = dr1("Ext_Desc2")
                        SFProductsUpdCmd.Parameters("@SEName").Value = dr1("SEName2")
                        SFProductsUpdCmd.Parameters("@Published").Value = dr1("WebAccessible")
                        SFProductsUpdCmd.Parameters("@SKU").Value = dr1("PLU")
                        SFProductsUpdCmd.Parameters("@ProductID").Value = intProductID

                    Else

                        SFProductsUpdCmd.Parameters("@Name").Value = dr1("Description")
                        SFProductsUpdCmd.Parameters("@Summary").Value = dr1("Ext_Desc")
                        SFProductsUpdCmd.Parameters("@Description").Value = dr1("Ext_Desc")
                        SFProductsUpdCmd.Parameters("@SEName").Value = dr1("SEName")
                        SFProductsUpdCmd.Parameters("@Published").Value = dr1("WebAccessible")
                        SFProductsUpdCmd.Parameters("@SKU").Value = dr1("PLU")
                        SFProductsUpdCmd.Parameters("@ProductID").Value = intProductID

                    End If

                    ' Storefront writes run in trnProductVariantUpdate, so they roll back together
                    ' if any later row fails.
                    SFProductsUpdCmd.Transaction = trnProductVariantUpdate
                    SFProductsUpdCmd.ExecuteNonQuery()

                    '------------------------Update ProductManufacturer table--------------------

                    SFProductManufacturerUpdCmd.Parameters("@ProductID").Value = intProductID
                    ' The manufacturer ID is derived from the row's VendorID through
                    ' GetMMManufacturer.
                    SFProductManufacturerUpdCmd.Parameters("@ManufacturerID").Value = GetMMManufacturer(dr1("VendorID"))
                    SFProductManufacturerUpdCmd.Transaction = trnProductVariantUpdate
                    SFProductManufacturerUpdCmd.ExecuteNonQuery()

                    '-----------------------Update ProductVariant table----------------------------------

                    If dr1("ItemType") = "MatrixSub" Then

                        SFProductVariantUpdCmd.Parameters("@VarProdID").Value = intProductID
                        SFProductVariantUpdCmd.Parameters("@VarName").Value = dr1("Description2")
                        SFProductVariantUpdCmd.Parameters("@VarDesc").Value = dr1("Ext_Desc2")
                        SFProductVariantUpdCmd.Parameters("@Published").Value = dr1("Webaccessible")
                        SFProductVariantUpdCmd.Parameters("@SEName").Value = dr1("SEName2")

                    Else

                        SFProductVariantUpdCmd.Parameters("@VarProdID").Value = intProductID
                        SFProductVariantUpdCmd.Parameters("@VarName").Value = dr1("Description")
                        SFProductVariantUpdCmd.Parameters("@VarDesc").Value = dr1("Ext_Desc")
                        SFProductVariantUpdCmd.Parameters("@Published").Value = dr1("Webaccessible")
                        SFProductVariantUpdCmd.Parameters("@SEName").Value = dr1("SEName")

                    End If

                    ' Each price field falls back to "0.00" when Price is DBNull. Otherwise
                    ' SalePrice takes Price_4, MSRP repeats Price, and Cost takes Cost.
                    If dr1("Price") Is DBNull.Value Then
                        SFProductVariantUpdCmd.Parameters("@Price").Value = "0.00"
                    Else
                        SFProductVariantUpdCmd.Parameters("@Price").Value = dr1("Price")
                    End If

                    If dr1("Price") Is DBNull.Value Then
                        SFProductVariantUpdCmd.Parameters("@SalePrice").Value = "0.00"
                    Else
                        SFProductVariantUpdCmd.Parameters("@SalePrice").Value = dr1("Price_4")
                    End If

                    If dr1("Price") Is DBNull.Value Then
                        SFProductVariantUpdCmd.Parameters("@MSRP").Value = "0.00"
                    Else
                        SFProductVariantUpdCmd.Parameters("@MSRP").Value = dr1("Price")
                    End If

                    If dr1("Price") Is DBNull.Value Then
                        SFProductVariantUpdCmd.Parameters("@Cost").Value = "0.00"
                    Else
                        SFProductVariantUpdCmd.Parameters("@Cost").Value = dr1("Cost")
                    End If

                    If dr1("Weight") Is DBNull.Value Then
                        SFProductVariantUpdCmd.Parameters("@Weight").Value = "0.00"
                    Else
                        SFProductVariantUpdCmd.Parameters("@Weight").Value = dr1("Weight")
                    End If

                    SFProductVariantUpdCmd.Parameters("@VariantID").Value = dr1("SF_ProdVariantID")

                    If dr1("ItemType") = "Matrix" Then

                        ' For Matrix rows, stock comes from GetProductQty for the PLU rather than
                        ' from the row's own Qty, though a negative row Qty still forces 0.
                        If Convert.ToInt32(dr1("Qty")) < 0 Then
                            SFProductVariantUpdCmd.Parameters("@Inventory").Value = 0
                        Else
                            intInventory = GetProductQty(dr1("PLU"))
                            SFProductVariantUpdCmd.Parameters("@Inventory").Value = intInventory
                        End If

                    Else

                        ' Other items use Qty clamped at 0, so the -5 from the query example
                        ' becomes 0. In the clamped case intInventory stays 0, so the mapping
                        ' table also receives 0.
                        If Convert.ToInt32(dr1("Qty")) < 0 Then
                            SFProductVariantUpdCmd.Parameters("@Inventory").Value = 0
                        Else
                            SFProductVariantUpdCmd.Parameters("@Inventory").Value = dr1("Qty")
                            intInventory = dr1("Qty")
                        End If

                    End If

                    ' The colour and size strings for the item number are written both as option
                    ' lists and as SKU modifiers on the variant.
                    Colors = GetCCProductColors(dr1("Item_no"))
                    Sizes = GetCCProductSizes(dr1("Item_no"))

                    Colors = GetCCProductColors(dr1("Item_no"))
                    SFProductVariantUpdCmd.Parameters("@Colors").Value = Colors
                    SFProductVariantUpdCmd.Parameters("@ColorSKUModifiers").Value = Colors

                    Sizes = GetCCProductSizes(dr1("Item_no"))
                    SFProductVariantUpdCmd.Parameters("@Sizes").Value = Sizes
                    SFProductVariantUpdCmd.Parameters("@SizeSKUModifiers").Value = Sizes

                    SFProductVariantUpdCmd.Transaction = trnProductVariantUpdate
                    SFProductVariantUpdCmd.ExecuteNonQuery()

                    '-----------------------Update MiddleMan Inventory Qty in CCMenuItemToSFInventory table-----------------------------------

                    Dim DMMQty As New SqlCommand

                    ' A new command is built for each row, bound to dbConnMM and enlisted in
                    ' trnProductsUpdate, since SqlClient rejects a command on a connection with an
                    ' open transaction unless its Transaction is set. The stored Qty is
                    ' intInventory, which equals the @Inventory value sent to the variant in every
                    ' branch.
                    DMMQty.CommandText = "UPDATE MiddleMan.dbo.CCMenuItemToSFInventory" & " " & _
                    "SET Qty = @Qty WHERE SF_ProductID = @ProductID AND SF_ProdVariantID = @ProdVariantID"
                    DMMQty.Parameters.AddWithValue("@Qty", intInventory)
                    DMMQty.Parameters.AddWithValue("@ProductID", intProductID)
                    DMMQty.Parameters.AddWithValue("@ProdVariantID", dr1("SF_ProdVariantID"))

                    DMMQty.Connection = dbConnMM
                    DMMQty.Transaction = trnProductsUpdate

                    DMMQty.ExecuteNonQuery()

                Next

                ' Set only after every changed row was written.
                blnSuccess = True

            Catch ex As Exception

                ' MsgBox is modal, so the rollback in the Finally block waits until the user
                ' dismisses the message.
                MsgBox("Product Update: Product ID - " & intProductID.ToString & " Product Variant ID - " & intVariantID.ToString & vbCrLf & ex.ToString)

                LogError(ex.ToString)

                blnSuccess = False

            End Try

        Finally

            ' Same commit order as in InsertInventory; the Nothing guards cover a failure before
            ' BeginTransaction.
            If blnSuccess Then
                trnProductVariantUpdate.Commit()
                trnProductsUpdate.Commit()
            Else
                If trnProductVariantUpdate IsNot Nothing Then trnProductVariantUpdate.Rollback()
                If trnProductsUpdate IsNot Nothing Then trnProductsUpdate.Rollback()
            End If

            ' Connections are closed but not disposed here, and both working datasets are
            ' disposed.
            dbConnSF.Close()
            If trnProductVariantUpdate IsNot Nothing Then trnProductVariantUpdate.Dispose()

            dbConnMM.Close()
            If trnProductsUpdate IsNot Nothing Then trnProductsUpdate.Dispose()

            ds1.Dispose()
            ds2.Dispose()

        End Try

        ' The result mirrors blnSuccess.
        If blnSuccess Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#End Region

End Class
