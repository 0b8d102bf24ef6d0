' Shared helpers for the stock card forms. They colour compulsory fields in layouts and grids,
' create item master and shipping method records when a lookup finds none, and load item pictures
' into an editor. They also read inventory text through a SQL function, resolve an item from an
' EPC, check a purchase order number, and run maintenance batches that rebuild statements and
' average prices through stored procedures. No state is kept between calls; most lookups rely on
' ClsSystem.db_MngSetting and ClsSystem.strCurBranch. Database errors are shown with MsgBox, and
' the function returns its default value.
Imports System.Data.SqlClient
Public Class OperationCommon

#Region "Field Compulsary check"
    ''' <summary>
    ''' Returns False for every input; none of the parameters are read.
    ''' </summary>
    Shared Function IsFieldIsCompulsary(ByVal FieldName As String, ByRef CheckDataset As DataSet, Optional ByVal FromSearch As String = Nothing) As Boolean
        Dim result As Boolean = False
        Return False
    End Function

    ''' <summary>
    ''' Colours the caption of each layout item named by the ControlName column of a non-deleted
    ''' row, using that row's Compulsary flag. It exits quietly when the dataset is null, has no
    ''' tables, or its first table is empty. The Compulsary column must hold a value CBool can
    ''' convert.
    ''' </summary>
    Shared Sub CheckAndDrawCompulsaryFieldColor(ByRef AddInfoDataset As DataSet, ByRef LayoutControlToFind As DevExpress.XtraLayout.LayoutControl)
        If AddInfoDataset Is Nothing Then Exit Sub
        If AddInfoDataset.Tables.Count = 0 Then Exit Sub
        If AddInfoDataset.Tables(0).Rows.Count = 0 Then Exit Sub

        For Each dr_AdditionalInfo As DataRow In AddInfoDataset.Tables(0).Rows
            If dr_AdditionalInfo.RowState <> DataRowState.Deleted Then
                ' Rows whose named control is not placed as an item in this layout are skipped, so
                ' the dataset may list controls from other layouts.
                If Not LayoutControlToFind.GetItemByControl(LayoutControlToFind.GetControlByName(dr_AdditionalInfo("ControlName").ToString)) Is Nothing Then
                    DrawCompulsaryFieldColor(LayoutControlToFind.GetItemByControl(LayoutControlToFind.GetControlByName(dr_AdditionalInfo("ControlName").ToString)), CBool(dr_AdditionalInfo("Compulsary")))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Compulsory captions always get HotPink. Otherwise the colour comes from
    ''' My.Settings.package_module, and a value other than Light, Medium or Heavy leaves the
    ''' caption's current background unchanged.
    ''' </summary>
    Shared Sub DrawCompulsaryFieldColor(ByRef Sender As DevExpress.XtraLayout.LayoutControlItem, ByVal Compulsary As Boolean)
        If Compulsary Then
            Sender.AppearanceItemCaption.BackColor = Color.HotPink
        Else
            Select Case My.Settings.package_module
                Case "Light"
                    Sender.AppearanceItemCaption.BackColor = Color.AliceBlue
                Case "Medium"
                    Sender.AppearanceItemCaption.BackColor = Color.WhiteSmoke
                Case "Heavy"
                    Sender.AppearanceItemCaption.BackColor = Color.Honeydew
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds two row-wide conditions on the IsCompulsary column: False paints the row white and True
    ''' paints it HotPink. The Count = 0 guard stops a second call from adding duplicates, but it
    ''' also means nothing is added when the view already has any other condition. The view must
    ''' contain an IsCompulsary column.
    ''' </summary>
    Shared Sub AddCompulsaryConditionsAdjustment(ByRef GridView As DevExpress.XtraGrid.Views.Grid.GridView)
        'Add conditions adjustment for compulsary controls
        If GridView.FormatConditions.Count = 0 Then
            Dim sfc As New DevExpress.XtraGrid.StyleFormatCondition(DevExpress.XtraGrid.FormatConditionEnum.Equal, GridView.Columns("IsCompulsary"), Nothing, False)
            sfc.ApplyToRow = True

            sfc.Appearance.BackColor = Color.White
            GridView.FormatConditions.Add(sfc)

            sfc = New DevExpress.XtraGrid.StyleFormatCondition(DevExpress.XtraGrid.FormatConditionEnum.Equal, GridView.Columns("IsCompulsary"), Nothing, True)
            sfc.ApplyToRow = True

            sfc.Appearance.BackColor = Color.HotPink
            GridView.FormatConditions.Add(sfc)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Puts a blank row at index 0 of the first table, with intCompanyID and strAction set to empty
    ''' strings and other columns left at their defaults. A null dataset, or one without tables, is
    ''' left untouched.
    ''' </summary>
    Shared Sub AddEmptyRowToTxnTaskDataset(ByRef OriginalDs As DataSet)
        If OriginalDs Is Nothing Then Exit Sub
        If OriginalDs.Tables.Count = 0 Then Exit Sub

        Dim drDtl As DataRow = OriginalDs.Tables(0).NewRow
        drDtl("intCompanyID") = String.Empty
        drDtl("strAction") = String.Empty
        OriginalDs.Tables(0).Rows.InsertAt(drDtl, 0)
    End Sub

    ''' <summary>
    ''' The existence check uses the global management setting and current branch, while the new
    ''' record uses the passed dbset and CompanyID. If those differ, the check and the insert look
    ''' at different scopes. The function returns True whether the item already existed or was just
    ''' saved; errors from AddRow or Save reach the caller.
    ''' </summary>
    Shared Function AddOnFlyItemMaster(ByVal dbset As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As Boolean
        'Firstly, check item master
        Dim dr As DataRow = Common.LookupItem(ClsSystem.db_MngSetting, ClsSystem.strCurBranch, ItemCode, True)
        If Not dr Is Nothing Then
            Return True
        End If

        Dim blnAction As Boolean = False
        Dim clsItem As New clsItemMaster(dbset)
        Dim dr_MsItem As clsItemMaster.ItemMasterTable
        dr_MsItem.intCompanyID = CompanyID
        dr_MsItem.strItemCode = ItemCode
        ' A new item gets the default inventory type from ClsSystem and status 1.
        dr_MsItem.StrItemType = ClsSystem.i_InventoryTypeDef
        dr_MsItem.intStatus = 1
        clsItem.AddRow(dr_MsItem)
        clsItem.Save()
        Return True
    End Function

    ''' <summary>
    ''' Same lookup-then-insert pattern as the item master, but here both the lookup and the insert
    ''' use dbset and CompanyID. The shipping code doubles as the description, and the function
    ''' returns True on both paths.
    ''' </summary>
    Shared Function AddOnFlyShippingTerm(ByVal dbset As DBsetting, ByVal ShippingCode As String, ByVal CompanyID As Integer) As Boolean
        'Firstly, check shipping method
        Dim dr As DataRow = Common.LookupShippingMethod(dbset, CompanyID, ShippingCode, True)
        If Not dr Is Nothing Then
            Return True
        End If

        Dim blnAction As Boolean = False
        Dim clsItem As New clsShippingMethod(dbset)
        Dim dr_MsItem As clsShippingMethod.ShippingMethodTable
        dr_MsItem.IntCompany = CompanyID
        dr_MsItem.strCode = ShippingCode
        dr_MsItem.strDesc = ShippingCode
        dr_MsItem.intStatusID = 1
        clsItem.AddInsertRow(dr_MsItem)
        clsItem.Save()
        Return True
    End Function

    ''' <summary>
    ''' Finds a picture id through the serial number lookup or the item lookup, then loads that
    ''' image's bytes into the editor. A missing PictureBox makes this a no-op.
    ''' </summary>
    Shared Sub LoadPictureIntoBox(ByRef PictureBox As DevExpress.XtraEditors.PictureEdit, ByVal Value As String, ByVal CompanyID As Integer, ByVal dbset As DBsetting, Optional ByVal ReferType As String = "item")
        If Not PictureBox Is Nothing Then
            Dim PicID As Int64 = -1
            ' Equals is case-sensitive, so only the exact text "serial_no" uses the serial lookup;
            ' anything else, including "Serial_No", is treated as an item code.
            If ReferType.Equals("serial_no") Then
                PicID = Common.LookupSerialNoItemPictureID(dbset, Value, CompanyID)
            Else
                PicID = Common.LookupItemPictureID(dbset, Value, CompanyID)
            End If

            ' -1 is both the starting value and the lookup's "no picture" result, so the editor is
            ' cleared and no image fetch is made.
            If PicID = -1 Then
                PictureBox.Image = Nothing
                Exit Sub
            End If

            Dim data As Byte() = ClsSystem.GetItemImagebyID(PicID)

            If Not data Is Nothing Then
                ' Store mode and size mode are set only when bytes arrive; a null result clears
                ' the value and leaves earlier modes in place.
                PictureBox.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
                PictureBox.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze

                'To refresh
                PictureBox.EditValue = Nothing
                PictureBox.EditValue = data
            Else
                PictureBox.EditValue = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the scalar function fnctAvailInv for the company, item and location, and returns its
    ''' strInventory text. The company id is quoted as a string literal, while item and location
    ''' pass through the ToSQL extension. On any exception the message is shown and the text built
    ''' so far, normally empty, is returned. The Finally block always calls CloseDB after OpenDB.
    ''' </summary>
    Shared Function GetInventoryInfo(ByVal dbset As DBsetting, ByVal itemCode As String, ByVal LocationCode As String, ByVal CompanyID As Integer) As String
        Dim strInventoryInfo As String = String.Empty

        Try
            dbset.OpenDB()
            Dim sdpSalesQn As SqlDataAdapter
            Dim sqlSeletCommand As SqlCommand
            Dim ds As DataSet

            sqlSeletCommand = New SqlCommand
            sdpSalesQn = New SqlDataAdapter
            sdpSalesQn.SelectCommand = sqlSeletCommand

            sqlSeletCommand.Connection = dbset.DBConnection
            sqlSeletCommand.CommandText = "SELECT dbo.fnctAvailInv('" & CompanyID & "', " & itemCode.ToSQL & ", " & LocationCode.ToSQL & ") strInventory"

            ds = New DataSet
            sdpSalesQn.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then
                Dim i As Integer

                ' Joins multiple rows with ", ", for example rows "A" and "B" give "A, B"; a
                ' single row is returned as is.
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    If i <> 0 Then
                        strInventoryInfo &= ", "
                    End If

                    strInventoryInfo = strInventoryInfo & ds.Tables(0).Rows(i)("strInventory").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return strInventoryInfo
    End Function

    ''' <summary>
    ''' Looks the EPC up in the current branch and returns the first row's intItemID as text. It
    ''' returns an empty string when the lookup gives Nothing or no rows; a non-null result must
    ''' contain at least one table.
    ''' </summary>
    Shared Function GetItemCodeFromEPC(ByVal ItemEPC As String) As String
        Dim strItemCode As String = String.Empty
        Dim ds As DataSet = Common.LookupItemByEPC(ClsSystem.db_MngSetting, ClsSystem.strCurBranch, ItemEPC)
        If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            strItemCode = ds.Tables(0).Rows(0)("intItemID").ToString
        End If
        Return strItemCode
    End Function

    ''' <summary>
    ''' Returns True only when clsNewPurchaseOrder.IsValidPONo accepts the number for the current
    ''' branch. Any exception is shown and the function returns False.
    ''' </summary>
    Shared Function IsPOISeStockCardGen(ByVal PoNO As String) As Boolean
        Dim blnResult As Boolean = False

        Try

            If clsNewPurchaseOrder.IsValidPONo(ClsSystem.db_MngSetting, PoNO, ClsSystem.strCurBranch) Then
                blnResult = True
            Else
                blnResult = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Uses its own connection from the management setting, and the 3600-second timeout covers each
    ''' command on it. Every supplier row triggers one call of pc_proc_GenSupplierStatement, with
    ''' only the company id passed as NVarChar(50). A company with three supplier rows therefore
    ''' runs the procedure three times with the same id.
    ''' </summary>
    Shared Function RebuildSupplierStatement() As Boolean
        Dim blnResult As Boolean = False
        Dim SqlConnectionclient As New SqlClient.SqlConnection(ClsSystem.db_MngSetting.DBConnectionString)
        Try
            SqlConnectionclient.Open()

            Dim SqlCmdClient As New SqlCommand
            SqlCmdClient.Connection = SqlConnectionclient
            SqlCmdClient.CommandTimeout = 3600

            SqlCmdClient.CommandText = "select intCompanyIDFkey, strSupplierCode from ms_suppliermanage"
            Dim ds As New DataSet
            ds.Tables.Add()
            ds.Tables(0).Load(SqlCmdClient.ExecuteReader)
            SqlCmdClient.ExecuteReader.Close()

            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        ' The same command object is reused after the text query, so the command
                        ' type is switched and old parameters are cleared before every call.
                        SqlCmdClient.CommandType = Data.CommandType.StoredProcedure
                        SqlCmdClient.CommandText = "pc_proc_GenSupplierStatement"
                        SqlCmdClient.Parameters.Clear()
                        SqlCmdClient.Parameters.Add("@CompanyID", SqlDbType.NVarChar, 50).Value = dr("intCompanyIDFkey").ToString
                        SqlCmdClient.ExecuteNonQuery()
                    End If
                Next
            End If
            ' Reached only when no SqlException occurred; other exception types propagate after
            ' the Finally block closes the connection.
            blnResult = True
        Catch sqlEx As SqlException
            MsgBox(sqlEx.Message)
        Finally
            SqlConnectionclient.Close()
            SqlConnectionclient.Dispose()
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Mirrors RebuildSupplierStatement for customers: each ms_customermanage row runs
    ''' pc_proc_GenCustomerStatement once with its company id.
    ''' </summary>
    Shared Function RebuildCustomerStatement() As Boolean
        Dim blnResult As Boolean = False
        Dim SqlConnectionclient As New SqlClient.SqlConnection(ClsSystem.db_MngSetting.DBConnectionString)
        Try
            SqlConnectionclient.Open()

            Dim SqlCmdClient As New SqlCommand
            SqlCmdClient.Connection = SqlConnectionclient
            SqlCmdClient.CommandTimeout = 3600

            SqlCmdClient.CommandText = "select intCompanyIDFkey, strCustomerCode from ms_customermanage"
            Dim ds As New DataSet
            ds.Tables.Add()
            ds.Tables(0).Load(SqlCmdClient.ExecuteReader)
            SqlCmdClient.ExecuteReader.Close()

            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        SqlCmdClient.CommandType = Data.CommandType.StoredProcedure
                        SqlCmdClient.CommandText = "pc_proc_GenCustomerStatement"
                        SqlCmdClient.Parameters.Clear()
                        SqlCmdClient.Parameters.Add("@CompanyID", SqlDbType.NVarChar, 50).Value = dr("intCompanyIDFkey").ToString
                        SqlCmdClient.ExecuteNonQuery()
                    End If
                Next
            End If
            blnResult = True
        Catch sqlEx As SqlException
            MsgBox(sqlEx.Message)
        Finally
            SqlConnectionclient.Close()
            SqlConnectionclient.Dispose()
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' First zeroes fltAveragePrice for every row of ms_itemmaster, with no company filter. It then
    ''' collects the distinct company and item pairs that have goods received detail in the current
    ''' branch. For each pair it runs uspUpdateItemAveragePrice and then
    ''' pc_proc_average_price_when_grn. Items without such detail are not passed to either
    ''' procedure. The steps run without a transaction, so a SqlException partway through leaves
    ''' earlier updates in place.
    ''' </summary>
    Shared Function RecalculateAveragePrice() As Boolean
        Dim blnResult As Boolean = False
        Dim SqlConnectionclient As New SqlClient.SqlConnection(ClsSystem.db_MngSetting.DBConnectionString)
        Try
            SqlConnectionclient.Open()

            Dim SqlCmdClient As New SqlCommand
            SqlCmdClient.Connection = SqlConnectionclient
            SqlCmdClient.CommandTimeout = 3600

            'Reset price to zero
            SqlCmdClient.CommandText = "update ms_itemmaster set fltAveragePrice = 0"
            SqlCmdClient.ExecuteNonQuery()

            ' The current branch is concatenated directly as a number. Grouping yields one row per
            ' company and item pair, even when an item has many received lines.
            SqlCmdClient.CommandText = "select intCompanyID, strItemCode " & _
                                        "from ms_CompanyItem inner join tx_goodreceivenote_dtl on " & _
                                            "ms_CompanyItem.intCompanyID = tx_goodreceivenote_dtl.intCompanyIDFkey and " & _
                                            "ms_CompanyItem.intItemID = tx_goodreceivenote_dtl.intItemIDFkey " & _
                                        "where intCompanyID = " & ClsSystem.strCurBranch & " " &
                                        "group by intCompanyID, strItemCode " & _
                                        "order by intCompanyID, strItemCode"
            Dim ds As New DataSet
            ds.Tables.Add()
            ds.Tables(0).Load(SqlCmdClient.ExecuteReader)
            SqlCmdClient.ExecuteReader.Close()

            Dim _StrCompanyID As String

            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        'Update new average price calculated from grn
                        SqlCmdClient.CommandText = "uspUpdateItemAveragePrice"
                        SqlCmdClient.CommandType = CommandType.StoredProcedure
                        SqlCmdClient.Parameters.Clear()
                        ' The two procedures take the company under different parameter names,
                        ' @iIntCompanyID here and @strCompanyID below, and both receive it as
                        ' text.
                        SqlCmdClient.Parameters.Add("@iIntCompanyID", SqlDbType.NVarChar, 50).Value = dr("intCompanyID").ToString
                        SqlCmdClient.Parameters.Add("@strItemCode", SqlDbType.NVarChar, 50).Value = dr("strItemCode").ToString
                        SqlCmdClient.ExecuteNonQuery()

                        _StrCompanyID = dr("intCompanyID").ToString

                        'Re-calculate average price
                        SqlCmdClient.CommandType = Data.CommandType.StoredProcedure
                        SqlCmdClient.CommandText = "pc_proc_average_price_when_grn"
                        SqlCmdClient.Parameters.Clear()
                        SqlCmdClient.Parameters.Add("@strCompanyID", SqlDbType.NVarChar, 50).Value = dr("intCompanyID").ToString
                        SqlCmdClient.Parameters.Add("@strItemCode", SqlDbType.NVarChar, 50).Value = dr("strItemCode").ToString
                        SqlCmdClient.ExecuteNonQuery()
                    End If
                Next
            End If
            blnResult = True
        Catch sqlEx As SqlException
            MsgBox(sqlEx.Message)
        Finally
            SqlConnectionclient.Close()
            SqlConnectionclient.Dispose()
        End Try

        Return blnResult
    End Function
End Class
