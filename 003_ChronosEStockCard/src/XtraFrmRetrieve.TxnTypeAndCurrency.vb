' Part of the retrieve form: it caches lookup datasets for outbound and in-stock field values,
' transaction types and currencies, and adds transaction types that the user types in. GetInArgs
' writes a value into the matching code row of one or both field tables. It loads each dataset
' from the database when the dataset is missing or lacks its table. LoadTxnType and LoadCurrency
' fill the transaction-type and currency datasets, building an empty table with the expected
' columns when nothing is returned. CheckNewValue asks the user to confirm, then adds the typed
' transaction type to the cached table and saves it through clsSrTxnType.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.clsConnection
Imports Chronos.EStockCard.MySharedFunctions
Imports Chronos.EStockCard.MySharedFunctions.FormCtrlFunctions
Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The two field datasets are loaded lazily by GetInArgs and kept between calls, so values
    ''' written into their rows build up until a dataset is replaced.
    ''' </summary>
    Private dsLookupOUTFields As DataSet
    Private dsLookupInFields As DataSet
    Private dsSRTxnType As DataSet
    Private dsCurrency As DataSet

    ''' <summary>
    ''' strField picks the target table. In Visual Basic a String equals Nothing when it is empty,
    ''' so both Nothing and "" update both tables. A strField matching neither constant writes
    ''' nothing. The result is always 0.
    ''' </summary>
    Private Function GetInArgs(ByVal strLookupField As String, ByVal oValue As Object _
                        , Optional ByVal strField As String = Nothing) As Integer
        If strField = Nothing Then
            ' A reload happens when the dataset is absent, has no tables, or lacks the
            ' lookup-fields table. A reload replaces any values written earlier.
            If dsLookupOUTFields Is Nothing OrElse dsLookupOUTFields.Tables.Count = 0 _
                OrElse Not dsLookupOUTFields.Tables.Contains(clsPDAData.PDA_LOOKUPFIELDS) Then
                dsLookupOUTFields = Common.LookupOUTField(CLS.DBConnection, m_iCompanyID, False, True)
            End If

            For Each dr As DataRow In dsLookupOUTFields.Tables(clsPDAData.PDA_LOOKUPFIELDS).Rows
                ' Reading fields of a Deleted row throws DeletedRowInaccessibleException, so those
                ' rows are skipped.
                If dr.RowState <> DataRowState.Deleted Then
                    If dr.Item(clsPDAData.PDA_LOOKUPFIELDS_CODE).ToString = strLookupField Then
                        dr.Item(clsPDAData.PDA_LOOKUPFIELDS_VALUE) = CStr(oValue)
                        ' Only the first row whose code matches is updated. If no code matches,
                        ' the table is left unchanged.
                        Exit For
                    End If
                End If
            Next


            If dsLookupInFields Is Nothing OrElse dsLookupInFields.Tables.Count = 0 _
                OrElse Not dsLookupInFields.Tables.Contains(clsPDAData.PDA_INSTOCK_FIELDS) Then
                dsLookupInFields = Common.LookupINField(CLS.DBConnection, m_iCompanyID, False, False, True)
            End If
            For Each dr As DataRow In dsLookupInFields.Tables(clsPDAData.PDA_INSTOCK_FIELDS).Rows
                If dr.RowState <> DataRowState.Deleted Then
                    If dr.Item(clsPDAData.PDA_INSTOCK_FIELDS_CODE).ToString = strLookupField Then
                        dr.Item(clsPDAData.PDA_INSTOCK_FIELDS_VALUE) = CStr(oValue)
                        Exit For
                    End If
                End If
            Next
        Else
            ' Each case repeats the matching branch above but touches only one table.
            Select Case strField
                Case clsPDAData.PDA_LOOKUPFIELDS
                    If dsLookupOUTFields Is Nothing OrElse dsLookupOUTFields.Tables.Count = 0 _
                        OrElse Not dsLookupOUTFields.Tables.Contains(clsPDAData.PDA_LOOKUPFIELDS) Then
                        dsLookupOUTFields = Common.LookupOUTField(CLS.DBConnection, m_iCompanyID, False, True)
                    End If
                    For Each dr As DataRow In dsLookupOUTFields.Tables(clsPDAData.PDA_LOOKUPFIELDS).Rows
                        If dr.RowState <> DataRowState.Deleted Then
                            If dr.Item(clsPDAData.PDA_LOOKUPFIELDS_CODE).ToString = strLookupField Then
                                dr.Item(clsPDAData.PDA_LOOKUPFIELDS_VALUE) = CStr(oValue)
                                Exit For
                            End If
                        End If
                    Next
                Case clsPDAData.PDA_INSTOCK_FIELDS
                    If dsLookupInFields Is Nothing OrElse dsLookupInFields.Tables.Count = 0 _
                        OrElse Not dsLookupInFields.Tables.Contains(clsPDAData.PDA_INSTOCK_FIELDS) Then
                        dsLookupInFields = Common.LookupINField(CLS.DBConnection, m_iCompanyID, False, False, True)
                    End If
                    For Each dr As DataRow In dsLookupInFields.Tables(clsPDAData.PDA_INSTOCK_FIELDS).Rows
                        If dr.RowState <> DataRowState.Deleted Then
                            If dr.Item(clsPDAData.PDA_INSTOCK_FIELDS_CODE).ToString = strLookupField Then
                                dr.Item(clsPDAData.PDA_INSTOCK_FIELDS_VALUE) = CStr(oValue)
                                Exit For
                            End If
                        End If
                    Next
            End Select
        End If

        Return 0

    End Function
 
    Private Sub LoadTxnType()
        dsSRTxnType = Common.LookupSRTxnType(CLS, m_iCompanyID, False, "")
        ' When the lookup returns no tables, an empty table with the expected columns is created
        ' so callers still find the code and description columns.
        If dsSRTxnType.Tables.Count = 0 Then
            dsSRTxnType.Tables.Add()
            dsSRTxnType.Tables(0).Columns.Add("ReserveCol12")
            dsSRTxnType.Tables(0).Columns.Add(clsConstant.TXNTYPE_CODE)
            dsSRTxnType.Tables(0).Columns.Add(clsConstant.TXNTYPE_DESC)
            dsSRTxnType.Tables(0).Columns.Add(clsConstant.COMPANY_ID)
        End If
        ' Remove throws ArgumentException if the column is absent, so any table the lookup returns
        ' must contain ReserveCol12. The fallback adds it only so this line succeeds.
        dsSRTxnType.Tables(0).Columns.Remove("ReserveCol12")

    End Sub

    Private Sub LoadCurrency()
        dsCurrency = Common.LookupCurrency(CLS)
        ' An empty fallback table gives currency lookups the code and description columns.
        If dsCurrency.Tables.Count = 0 Then
            dsCurrency.Tables.Add()
            dsCurrency.Tables(0).Columns.Add(clsConstant.CURRENCY_CODE)
            dsCurrency.Tables(0).Columns.Add(clsConstant.CURRENCY_DESC)
        End If
    End Sub


    ''' <summary>
    ''' c is used as a LookUpEdit. If the cast fails, the Name and Focus calls below throw
    ''' NullReferenceException.
    ''' </summary>
    Private Sub CheckNewValue(ByVal c As Object, ByVal e As ProcessNewValueEventArgs)
        ' Empty text returns before e.Handled is set, so the editor's default handling applies.
        If e.DisplayValue.ToString = String.Empty Then
            Exit Sub
        End If
        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & e.DisplayValue.ToString & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Only the transaction-type editor gets a row and a database insert. Any other editor
            ' is marked handled with nothing added.
            If TryCast(c, DevExpress.XtraEditors.LookUpEdit).Name = luiTxnType.Name Then
                Dim dr As DataRow = dsSRTxnType.Tables(0).NewRow()
                dr(clsConstant.TXNTYPE_CODE) = e.DisplayValue.ToString
                dr(clsConstant.TXNTYPE_DESC) = e.DisplayValue.ToString
                dsSRTxnType.Tables(0).Rows.Add(dr)
                ' AcceptChanges leaves the row Unchanged, so the dataset holds no pending insert.
                ' The database write happens only through clsSrTxnType below.
                dsSRTxnType.Tables(0).AcceptChanges()

                Dim stTxnType As New clsSrTxnType.SrTxnTypeTable
                Dim TxnTypes As clsSrTxnType = New clsSrTxnType(CLS)

                ' The typed text becomes both the code and the description. The status is 1 and
                ' the reserve columns are empty.
                stTxnType.strCode = e.DisplayValue.ToString
                stTxnType.strDesc = e.DisplayValue.ToString
                stTxnType.intCompanyID = m_iCompanyID
                stTxnType.dtReserveCol11 = String.Empty
                stTxnType.dtReserveCol12 = String.Empty
                stTxnType.intStatusID = 1
                TxnTypes.AddRow(stTxnType)
                TxnTypes.Save()
                TxnTypes = Nothing

                stTxnType = Nothing
                dr = Nothing
            End If
            ' Handled = True tells the editor the new value has been taken into its list.
            e.Handled = True
        Else
            ' When the user declines, the value is rejected and the editor is refocused with its
            ' value cleared.
            e.Handled = False
            TryCast(c, DevExpress.XtraEditors.LookUpEdit).Focus()
            TryCast(c, DevExpress.XtraEditors.LookUpEdit).EditValue = String.Empty
        End If
    End Sub

End Class
