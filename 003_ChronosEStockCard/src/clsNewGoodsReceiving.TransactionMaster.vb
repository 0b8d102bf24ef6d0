' Reads goods-receiving transaction data through the class's single database connection, and
' prepares detail rows for a sales return. Three header queries share one shape: they select a
' column list from cp_trnhead for a given intRevTxnNo and, in their type branch, narrow the result
' by PO or GRN reference depending on whether a PO number was supplied. The attachment query does
' the same against cr_trnattach. Every query fills a table named "Transaction" and opens the
' connection only around the fill. Errors are caught and not rethrown, so callers get back a
' DataSet that may lack that table and must check for it.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewGoodsReceiving

#Region "Declaration"

    ''' <summary>
    ''' Every query method opens this connection wrapper just before the fill and closes it on
    ''' both the success and failure paths.
    ''' </summary>
    ' the class's one connection (m_setting, set by New)
    Private ReadOnly Property mobj As DBsetting
        Get
            Return m_setting
        End Get
    End Property

#End Region

#Region "Subroutine/Function"

    ''' <summary>
    ''' Builds a detail row for a sales return from a proposed row. The base unit code and the PO
    ''' base unit code trade places between the two rows, and the item code moves from the PO column
    ''' into the transaction column. The remaining PO-side columns and the description are blanked,
    ''' and the GRN identifiers carry over unchanged. Being Shared, it needs no connection or
    ''' instance state.
    ''' </summary>
    Public Shared Sub ReturnCorrectRowForInsertIntoSalesReturn(ByVal _RowToInsert As DataRow, ByVal _ProposedRow As DataRow)

        ' This helper runs first so that the explicit assignments below win over anything it puts
        ' into the row. Reordering it after them could overwrite the copied values.
        Common.AddDBNullValueIntoDataRow(_RowToInsert)

        ' This line and the base-unit assignment further down swap roles: the proposed row's base
        ' unit becomes the new row's PO base unit, and the proposed PO base unit becomes the new
        ' base unit.
        _RowToInsert(TransactionDetailProperty.strPOBaseUnitCode) = _ProposedRow(TransactionDetailProperty.strBaseUnitCode)
        ' The PO transaction unit, PO item code and both PO reference numbers are set to empty
        ' strings rather than left as they were. This detaches the return row from the originating
        ' purchase order.
        _RowToInsert(TransactionDetailProperty.strPOTxnUnitCode) = String.Empty
        _RowToInsert(TransactionDetailProperty.strPOItemCode) = String.Empty
        _RowToInsert(TransactionDetailProperty.strPORefNo1) = String.Empty
        _RowToInsert(TransactionDetailProperty.strPORefNo2) = String.Empty

        ' The proposed row's PO item code becomes the transaction item code, so the returned item
        ' is identified by what was ordered.
        _RowToInsert(TransactionDetailProperty.strTxnItemCode) = _ProposedRow(TransactionDetailProperty.strPOItemCode)

        _RowToInsert(TransactionDetailProperty.strDesp) = String.Empty
        _RowToInsert(TransactionDetailProperty.strBaseUnitCode) = _ProposedRow(TransactionDetailProperty.strPOBaseUnitCode)

        ' The GRN number and GRN code are copied straight across, keeping the link to the goods
        ' receipt being reversed.
        _RowToInsert(TransactionDetailProperty.strGRNNo) = _ProposedRow(TransactionDetailProperty.strGRNNo)
        _RowToInsert(TransactionDetailProperty.strGRNCode) = _ProposedRow(TransactionDetailProperty.strGRNCode)

        ' The VAT rate is copied only when its string form, trimmed, is non-empty. For example, a
        ' proposed rate of 6 is copied, while a blank value leaves the target column as it already
        ' was.
        If Common.GetString(_ProposedRow(TransactionDetailProperty.dblVATTaxRate)).Trim <> String.Empty Then
            _RowToInsert(TransactionDetailProperty.dblVATTaxRate) = _ProposedRow(TransactionDetailProperty.dblVATTaxRate)
        End If

    End Sub
#End Region

#Region "Transaction_AttachDoc"

    ''' <summary>
    ''' Returns the attachment records for one transaction revision. The DataSet holds a table named
    ''' "Transaction" with one row per attachment, or no such table if the query fails.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing

        Dim strSql As StringBuilder = Nothing

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSql = New StringBuilder

            ' The selected columns come from the attachment property names in Common, so renaming
            ' a property changes the SQL column read.
            strSql.Append("SELECT " &
                Common.TransactionAttachmentProperty.intRecId & ", " &
                Common.TransactionAttachmentProperty.intRevTxnNo & ", " &
                Common.TransactionAttachmentProperty.strAttachFullDocumentName & ", " &
                Common.TransactionAttachmentProperty.strPath & ", " &
                Common.TransactionAttachmentProperty.strFileName & ", " &
                Common.TransactionAttachmentProperty.strType & ", " &
                Common.TransactionAttachmentProperty.strForeignRecId & ", " &
                Common.TransactionAttachmentProperty.strRemark &
                " FROM cr_trnattach")
            ' The filter uses the revision number from the criteria. A revision with no
            ' attachments yields an empty "Transaction" table rather than no table.
            strSql.Append(" WHERE intRevTxnNo = " & TxnCriteria.intRevTxnNo & "")

            ' The connection is opened only after the SQL is fully built, which keeps it open for
            ' just the fill.
            mobj.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = mobj.DBConnection
            da.SelectCommand.CommandText = strSql.ToString
            ' Fill creates the "Transaction" table in the DataSet. Callers reading attachments
            ' look for that table name.
            da.Fill(ds, "Transaction")

            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing

        Catch ex As Exception
            ' On any failure the adapter is disposed and the connection closed as on the success
            ' path. The exception is not rethrown, so the caller sees only a DataSet without the
            ' expected table.
            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing

        End Try

        ' The DataSet is returned on both paths; after a failure it may contain no tables at all.
        Return ds

    End Function

#End Region

#Region "Transaction_Master"

    ''' <summary>
    ''' Loads header rows from cp_trnhead for one revision number, choosing the column list and
    ''' filter by the criteria's type. The type branch adds a PO or GRN reference filter. The
    ''' customer branch takes its column list from clsCustomInfoOp and filters on the revision
    ''' number alone. Any other type builds no SQL, so the fill fails and the empty DataSet comes
    ''' back.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing

        Dim strSql As StringBuilder = Nothing
        Dim strRefTypeNo As String
        Dim clsCustInfoOp As clsCustomInfoOp
        Dim strColStr As String
        Dim ex As Exception

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSql = New StringBuilder
            strRefTypeNo = String.Empty

            ' Only the two Common constants have branches; with any other type strSql stays empty
            ' and the command has no text.
            Select Case TxnCriteria.strType
                Case Common.ConWhere_Type
                    ' A PO number that is Nothing, empty or only spaces counts as absent. The
                    ' query then matches on the GRN number alone.
                    If TxnCriteria.strPONo Is Nothing OrElse TxnCriteria.strPONo.Trim = String.Empty Then
                        ' Example: with no PO number and GRN number "G1", the WHERE clause becomes
                        ' the revision match plus the GRN-number column equal to @GRNNo, which is
                        ' "G1".
                        strRefTypeNo = " AND " & TransactionDetailProperty.strGRNNo & " = @GRNNo"
                    Else
                        ' With a PO number, the reference type column must equal the PO number and
                        ' the first reference number must equal the GRN number. For example, PO
                        ' "P7" and GRN "G1" require both matches.
                        strRefTypeNo = " AND " & TransactionDetailProperty.strRefType & " = @PONo" &
                            " AND " & TransactionDetailProperty.strRefNo1 & " = @GRNNo"
                    End If

                    ' The column list is appended in groups but forms one comma-separated SELECT
                    ' list. The last group ends without a trailing comma, so adding a column means
                    ' keeping that rule.
                    strSql.Append("SELECT " &
                        Common.TransactionHeaderProperty.intRecId & ", " &
                        Common.TransactionHeaderProperty.intRevTxnNo & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo2 & ", " &
                        Common.TransactionHeaderProperty.strDesp & ", " &
                        Common.TransactionHeaderProperty.strType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteTxnDate & ", " &
                        Common.TransactionHeaderProperty.strAccSetCode & ", " &
                        Common.TransactionHeaderProperty.strCurrencyCode & ", " &
                        Common.TransactionHeaderProperty.strStatus & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAddr1 & ", " &
                        Common.TransactionHeaderProperty.strAddr2 & ", " &
                        Common.TransactionHeaderProperty.strAddr3 & ", " &
                        Common.TransactionHeaderProperty.strAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDelAddr1 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr2 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr3 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTel & ", " &
                        Common.TransactionHeaderProperty.strFax & ", " &
                        Common.TransactionHeaderProperty.strContractPerson & ", " &
                        Common.TransactionHeaderProperty.strTermCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAgentCode & ", " &
                        Common.TransactionHeaderProperty.dblTxnDisc & ", " &
                        Common.TransactionHeaderProperty.dblTxnCharge & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblNetAmt & ", " &
                        Common.TransactionHeaderProperty.strRefNo1 & ", " &
                        Common.TransactionHeaderProperty.strRefNo2 & ", " &
                        Common.TransactionHeaderProperty.strRefType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDiscPercent & ", " &
                        Common.TransactionHeaderProperty.dblTaxableAmt & ", " &
                        Common.TransactionHeaderProperty.dblTaxAmt & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblNetAmtB4Rounding & ", " &
                        Common.TransactionHeaderProperty.strDepartmentCode & ", " &
                        Common.TransactionHeaderProperty.strProjNo & ", " &
                        Common.TransactionHeaderProperty.strTerritoryCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo & ", " &
                        Common.TransactionHeaderProperty.intNoPaxUse & ", " &
                        Common.TransactionHeaderProperty.blnUseSetDisc & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.blnUseSerialNo & ", " &
                        Common.TransactionHeaderProperty.blnIsOrderBase & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAgreementCode & ", " &
                        Common.TransactionHeaderProperty.strModuleType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteCreatedDate & ", " &
                        Common.TransactionHeaderProperty.dteModifiedDate & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strCreatedUser & ", " &
                        Common.TransactionHeaderProperty.strModifiedUser)
                    strSql.Append(" FROM cp_trnhead")
                    ' The revision number is written into the SQL text itself. The PO and GRN
                    ' values go through parameters instead.
                    strSql.Append(" WHERE " & TransactionHeaderProperty.intRevTxnNo & " = " & TxnCriteria.intRevTxnNo & "")
                    ' The reference filter is appended after the revision filter, so it always
                    ' starts with AND.
                    strSql.Append(strRefTypeNo)

                Case Common.ConWhere_Customer
                    clsCustInfoOp = New clsCustomInfoOp
                    ' The "ap" name set here must match the table alias in the FROM clause below,
                    ' because the generated column string is qualified with it.
                    clsCustInfoOp.RestoreCustomLName("ap")
                    ' The record id column is passed in before the column string is generated, so
                    ' it is part of the select list.
                    clsCustInfoOp.ReserveColStr(Common.TransactionHeaderProperty.intRecId)
                    strColStr = clsCustInfoOp.GetColStrBuilderAs

                    ' The alias "ap" lets the generated column string refer to cp_trnhead columns
                    ' by the same prefix.
                    strSql.Append("SELECT " & strColStr & " FROM cp_trnhead AS ap")
                    ' This branch has no PO or GRN filter, so every header row for the revision is
                    ' returned.
                    strSql.Append(" WHERE ap." & TransactionHeaderProperty.intRevTxnNo & " = " & TxnCriteria.intRevTxnNo & "")
            End Select

            ' The connection is opened only after the SQL is built and closed right after the
            ' fill, on both paths.
            mobj.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = mobj.DBConnection
            da.SelectCommand.CommandText = strSql.ToString
            ' Both parameters are always added, even when the SQL does not use them. A Nothing
            ' value is replaced by an empty string, because a parameter whose value is null counts
            ' as not supplied and fails the command.
            da.SelectCommand.Parameters.AddWithValue("@PONo", If(TxnCriteria.strPONo, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@GRNNo", If(TxnCriteria.strGRNNo, String.Empty))
            ' Fill puts the rows into a table named "Transaction"; an empty result still creates
            ' the table.
            da.Fill(ds, "Transaction")

            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        Catch ex
            ' Failure path: the adapter is disposed and the connection closed, and the exception
            ' is dropped rather than rethrown.
            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        End Try

        ' The DataSet is returned on both paths; after a failure it may have no "Transaction"
        ' table.
        Return ds
    End Function

    ''' <summary>
    ''' Same as the type branch of GetTransactionMaster, with the same columns and the same PO/GRN
    ''' filter. There is no customer branch, so any other type leaves the SQL empty and returns the
    ''' DataSet without a table.
    ''' </summary>
    Public Function GetTransactionMasterConvertToPurchasePayment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing

        Dim strSql As StringBuilder = Nothing
        Dim strRefTypeNo As String
        Dim ex As Exception

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSql = New StringBuilder
            strRefTypeNo = String.Empty

            Select Case TxnCriteria.strType
                Case Common.ConWhere_Type
                    ' A blank or missing PO number switches the filter to the GRN number alone.
                    ' Otherwise the reference type and first reference number must match the PO
                    ' and GRN values.
                    If TxnCriteria.strPONo Is Nothing OrElse TxnCriteria.strPONo.Trim = String.Empty Then
                        strRefTypeNo = " AND " & TransactionDetailProperty.strGRNNo & " = @GRNNo"
                    Else
                        strRefTypeNo = " AND " & TransactionDetailProperty.strRefType & " = @PONo" &
                            " AND " & TransactionDetailProperty.strRefNo1 & " = @GRNNo"
                    End If

                    ' The column list and its order match the type branch of GetTransactionMaster.
                    ' Only the grouping of the Append calls differs, so columns added to one are
                    ' not added to the other.
                    strSql.Append("SELECT " &
                        Common.TransactionHeaderProperty.intRecId & ", " &
                        Common.TransactionHeaderProperty.intRevTxnNo & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo2 & ", " &
                        Common.TransactionHeaderProperty.strDesp & ", " &
                        Common.TransactionHeaderProperty.strType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteTxnDate & ", " &
                        Common.TransactionHeaderProperty.strAccSetCode & ", " &
                        Common.TransactionHeaderProperty.strCurrencyCode & ", " &
                        Common.TransactionHeaderProperty.strStatus & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAddr1 & ", " &
                        Common.TransactionHeaderProperty.strAddr2 & ", " &
                        Common.TransactionHeaderProperty.strAddr3 & ", " &
                        Common.TransactionHeaderProperty.strAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDelAddr1 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr2 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr3 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTel & ", " &
                        Common.TransactionHeaderProperty.strFax & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strContractPerson & ", " &
                        Common.TransactionHeaderProperty.strTermCode & ", " &
                        Common.TransactionHeaderProperty.strAgentCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblTxnDisc & ", " &
                        Common.TransactionHeaderProperty.dblTxnCharge & ", " &
                        Common.TransactionHeaderProperty.dblNetAmt & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strRefNo1 & ", " &
                        Common.TransactionHeaderProperty.strRefNo2 & ", " &
                        Common.TransactionHeaderProperty.strRefType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDiscPercent & ", " &
                        Common.TransactionHeaderProperty.dblTaxableAmt & ", " &
                        Common.TransactionHeaderProperty.dblTaxAmt & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblNetAmtB4Rounding & ", " &
                        Common.TransactionHeaderProperty.strDepartmentCode & ", " &
                        Common.TransactionHeaderProperty.strProjNo & ", " &
                        Common.TransactionHeaderProperty.strTerritoryCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo & ", " &
                        Common.TransactionHeaderProperty.intNoPaxUse & ", " &
                        Common.TransactionHeaderProperty.blnUseSetDisc & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.blnUseSerialNo & ", " &
                        Common.TransactionHeaderProperty.blnIsOrderBase & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAgreementCode & ", " &
                        Common.TransactionHeaderProperty.strModuleType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteCreatedDate & ", " &
                        Common.TransactionHeaderProperty.dteModifiedDate & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strCreatedUser & ", " &
                        Common.TransactionHeaderProperty.strModifiedUser)
                    strSql.Append(" FROM cp_trnhead")
                    ' The revision match comes first and the reference filter is appended after
                    ' it, which is why that filter starts with AND.
                    strSql.Append(" WHERE " & TransactionHeaderProperty.intRevTxnNo & " = " & TxnCriteria.intRevTxnNo & "")
                    strSql.Append(strRefTypeNo)

            End Select

            mobj.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = mobj.DBConnection
            da.SelectCommand.CommandText = strSql.ToString
            ' Both parameters are always supplied, with Nothing mapped to an empty string so that
            ' neither is treated as missing.
            da.SelectCommand.Parameters.AddWithValue("@PONo", If(TxnCriteria.strPONo, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@GRNNo", If(TxnCriteria.strGRNNo, String.Empty))
            ' Results land in the "Transaction" table, as in the other header queries.
            da.Fill(ds, "Transaction")

            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        Catch ex
            ' Any failure is swallowed after cleanup, so the caller must check for the table
            ' rather than expect an exception.
            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Loads header rows for a conversion to goods return. Its filter differs from the other header
    ''' queries: with no PO number it keeps only headers whose GRN code is NULL, and with one it
    ''' matches the header transaction number to it. Any type other than the Common type constant
    ''' builds no SQL and returns the DataSet without a table.
    ''' </summary>
    Public Function GetTransactionMasterConvertToGoodsReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing

        Dim strSql As StringBuilder = Nothing
        Dim strRefTypeNo As String
        Dim ex As Exception

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSql = New StringBuilder
            strRefTypeNo = String.Empty

            Select Case TxnCriteria.strType
                Case Common.ConWhere_Type
                    ' A PO number that is Nothing, empty or whitespace is treated as absent.
                    If TxnCriteria.strPONo Is Nothing OrElse TxnCriteria.strPONo.Trim = String.Empty Then
                        ' Without a PO number, only headers whose GRN code is NULL are returned.
                        ' An empty-string GRN code does not satisfy IS NULL.
                        strRefTypeNo = " AND " & TransactionHeaderProperty.strGRNCode & " IS NULL"
                    Else
                        ' Example: PO number "P7" limits the result to the header whose
                        ' transaction number is "P7" within the requested revision.
                        strRefTypeNo = " AND " & TransactionHeaderProperty.strTxnNo & " = @PONo"
                    End If

                    ' The column list is the same as in the other header queries, grouped
                    ' differently across the Append calls.
                    strSql.Append("SELECT " &
                        Common.TransactionHeaderProperty.intRecId & ", " &
                        Common.TransactionHeaderProperty.intRevTxnNo & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo2 & ", " &
                        Common.TransactionHeaderProperty.strDesp & ", " &
                        Common.TransactionHeaderProperty.strType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteTxnDate & ", " &
                        Common.TransactionHeaderProperty.strAccSetCode & ", " &
                        Common.TransactionHeaderProperty.strCurrencyCode & ", " &
                        Common.TransactionHeaderProperty.strStatus & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAddr1 & ", " &
                        Common.TransactionHeaderProperty.strAddr2 & ", " &
                        Common.TransactionHeaderProperty.strAddr3 & ", " &
                        Common.TransactionHeaderProperty.strAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDelAddr1 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr2 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr3 & ", " &
                        Common.TransactionHeaderProperty.strDelAddr4 & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTel & ", " &
                        Common.TransactionHeaderProperty.strFax & ", " &
                        Common.TransactionHeaderProperty.strContractPerson & ", " &
                        Common.TransactionHeaderProperty.strTermCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strAgentCode & ", " &
                        Common.TransactionHeaderProperty.dblTxnDisc & ", " &
                        Common.TransactionHeaderProperty.dblTxnCharge & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblNetAmt & ", " &
                        Common.TransactionHeaderProperty.strRefNo1 & ", " &
                        Common.TransactionHeaderProperty.strRefNo2 & ", " &
                        Common.TransactionHeaderProperty.strRefType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strDiscPercent & ", " &
                        Common.TransactionHeaderProperty.dblTaxableAmt & ", " &
                        Common.TransactionHeaderProperty.dblTaxAmt & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dblNetAmtB4Rounding & ", " &
                        Common.TransactionHeaderProperty.strDepartmentCode & ", " &
                        Common.TransactionHeaderProperty.strProjNo & ", " &
                        Common.TransactionHeaderProperty.strTerritoryCode & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.strTxnNo & ", " &
                        Common.TransactionHeaderProperty.intNoPaxUse & ", " &
                        Common.TransactionHeaderProperty.blnUseSetDisc & ", " &
                        Common.TransactionHeaderProperty.blnUseSerialNo & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.blnIsOrderBase & ", " &
                        Common.TransactionHeaderProperty.strAgreementCode & ", " &
                        Common.TransactionHeaderProperty.strModuleType & ", ")
                    strSql.Append(Common.TransactionHeaderProperty.dteCreatedDate & ", " &
                        Common.TransactionHeaderProperty.dteModifiedDate & ", " &
                        Common.TransactionHeaderProperty.strCreatedUser & ", " &
                        Common.TransactionHeaderProperty.strModifiedUser)
                    strSql.Append(" FROM cp_trnhead")
                    strSql.Append(" WHERE " & TransactionHeaderProperty.intRevTxnNo & " = " & TxnCriteria.intRevTxnNo & "")
                    ' The reference filter is appended last and begins with AND, after the
                    ' revision match.
                    strSql.Append(strRefTypeNo)

            End Select

            mobj.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = mobj.DBConnection
            da.SelectCommand.CommandText = strSql.ToString
            ' Only @PONo is added, because this query never references a GRN parameter. Nothing
            ' becomes an empty string so the parameter still counts as supplied.
            da.SelectCommand.Parameters.AddWithValue("@PONo", If(TxnCriteria.strPONo, String.Empty))
            da.Fill(ds, "Transaction")

            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        Catch ex
            ' Failure path: cleanup runs and the exception is discarded.
            da.Dispose()
            mobj.CloseDB()

            strSql = Nothing
        End Try
        ' The caller receives the DataSet either way and must check for the "Transaction" table.
        Return ds
    End Function

#End Region

End Class
