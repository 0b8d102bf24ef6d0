' Presents a modal dialog that, for a stock receiving or stock delivery transaction, either opens
' a report preview or prints one barcode label per detail row. CalledPrinting hands the form a
' ClsPrintingOptionsInfo whose Type selects the transaction kind and whose RevNo identifies the
' transaction, and both button paths branch on that Type. The label path loads the transaction
' detail and turns each row into a name/value collection. It then adds shelf lookup data, the
' print time and the user, and sends the collection to the label printing engine, reporting each
' failure status in a message box. Closing the dialog by any route resets PrintStatus to 0 on the
' caller's object.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSPPrintOptions
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set only by CalledPrinting before the dialog is shown. The print handlers and FormClosing
    ''' dereference it, so a form built with New alone would have it Nothing when they run.
    ''' </summary>
    Dim m_PrintingOptionsInfo As ClsPrintingOptionsInfo = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Blocks until the modal dialog closes. The returned object is the same instance the caller
    ''' passed, so FormClosing has already set its PrintStatus to 0. Reading the field after Dispose
    ''' still works because it is a plain field on the form object, not a control.
    ''' </summary>
    Public Shared Function CalledPrinting(ByRef PrintingInfo As ClsPrintingOptionsInfo) As ClsPrintingOptionsInfo
        Dim frm As New XtraFrmSPPrintOptions
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.m_PrintingOptionsInfo = PrintingInfo
        frm.ShowDialog()
        frm.Dispose()

        Return frm.m_PrintingOptionsInfo
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click
        Me.Cursor = Cursors.WaitCursor
        PrintInAction()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only the two transaction types below produce a preview, and any other Type returns without
    ''' feedback. RevNo is passed through as a string, and a False result shows the generic
    ''' preview-failed error.
    ''' </summary>
    Protected Sub PrintInAction()
        Select Case m_PrintingOptionsInfo.Type
            Case STR_PREVIEW_TXN_STOCK_RECEIVING
                Dim objPreview As New clsPreviewSetting
                If objPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.GoodsReceiving, _
                        m_PrintingOptionsInfo.RevNo, Me.LookAndFeel) = False Then
                    XtraMessageBox.Show(Me.LookAndFeel, _
                                        My.Resources.Resources.String_Preview_Report_Failed, _
                                        My.Resources.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case STR_PREVIEW_TXN_STOCK_DELIVERY
                Dim objPreview As New clsPreviewSetting
                If objPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesPicking, _
                        m_PrintingOptionsInfo.RevNo, Me.LookAndFeel) = False Then
                    XtraMessageBox.Show(Me.LookAndFeel, _
                                        My.Resources.Resources.String_Preview_Report_Failed, _
                                        My.Resources.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                    Exit Sub
                End If
        End Select
    End Sub

    Private Sub cmdPrintBarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBarCode.Click
        ' Gates the label path so that an unsupported Type gets an information message instead of
        ' silently printing nothing.
        If VerifyCanPrintBarCode() < 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, _
                                            My.Resources.Resources.String_Printing_Not_Supported, _
                                            My.Resources.Resources.Msg_Title_INFO, _
                                            MessageBoxButtons.OK)
        Else
            PrintBarCode()
        End If
    End Sub

    Private Sub HandleDBPrintingStatus(ByVal printInfo As clsPrintLabelInfo)
        Dim objPrint As clsLabelPrintingEngine
        objPrint = New clsLabelPrintingEngine

        ' The connection is opened only around the engine call and closed straight after, before
        ' the status is examined. The failure branches below then call CloseDB again before
        ' leaving.
        oDBEngine.OpenDB()

        Dim printingstatus As clsLabelPrintingEngine.PrintStatus
        printingstatus = objPrint.PrintLabelByName(oDBEngine, printInfo)
        oDBEngine.CloseDB()

        ' Each listed failure status maps to its own resource message and resets the cursor. Case
        ' Else covers success and any unlisted status, and returns silently. PrintBarCode calls
        ' this once per row, so a failure ends only the current label and the loop moves on, which
        ' can show one message per row.
        Select Case printingstatus
            Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, _
                                    My.Resources.Resources.Msg_Title_ERR, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Resources.Msg_TOOLS_INVALID_LABEL_NAME, _
                                    My.Resources.Resources.Msg_Title_ERR, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Resources.Msg_TOOLS_INVALID_PRINTER, _
                                    My.Resources.Resources.Msg_Title_ERR, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, _
                                    My.Resources.Resources.Msg_Title_ERR, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, _
                                    My.Resources.Resources.Msg_Title_ERR, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                XtraMessageBox.Show(Me.LookAndFeel, _
                                        My.Resources.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, _
                                        My.Resources.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub


            Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                XtraMessageBox.Show(Me.LookAndFeel, _
                                        My.Resources.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, _
                                        My.Resources.Resources.Msg_Title_ERR, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default
                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub

            Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                XtraMessageBox.Show(Me.LookAndFeel, _
                                       My.Resources.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, _
                                       My.Resources.Resources.Msg_Title_ERR, _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default

                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                XtraMessageBox.Show(Me.LookAndFeel, _
                       My.Resources.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, _
                       My.Resources.Resources.Msg_Title_ERR, _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Error)

                Me.Cursor = Cursors.Default

                oDBEngine.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case Else
                objPrint = Nothing
                Exit Sub
        End Select
    End Sub

    Protected Sub PrintBarCode()
        Dim ds As New DataSet
        ' Type chooses which transaction class loads the detail and which type code goes with the
        ' query. RevNo must convert to an Integer or CInt throws. For any other Type, ds stays a
        ' new DataSet with no tables, so the checks below print nothing.
        Select Case m_PrintingOptionsInfo.Type
            Case STR_PREVIEW_TXN_STOCK_RECEIVING
                Dim objcls As clsNewGoodsReceiving
                Dim objqueryInfo As clsNewGoodsReceiving.GetTxnCriteria
                objqueryInfo = New clsNewGoodsReceiving.GetTxnCriteria
                objqueryInfo.intRevTxnNo = CInt(m_PrintingOptionsInfo.RevNo)
                objqueryInfo.strType = "SG"
                objcls = New clsNewGoodsReceiving(oDBEngine)
                ds = objcls.GetTransactionDetail(objqueryInfo)
            Case STR_PREVIEW_TXN_STOCK_DELIVERY
                Dim objcls As clsNewSalesPicking
                Dim objqueryInfo As clsNewSalesPicking.GetTxnCriteria
                objqueryInfo = New clsNewSalesPicking.GetTxnCriteria
                objqueryInfo.intRevTxnNo = CInt(m_PrintingOptionsInfo.RevNo)
                objqueryInfo.strType = "SD"
                objcls = New clsNewSalesPicking(oDBEngine)
                ds = objcls.GetTransactionDetail(objqueryInfo)
        End Select

        Dim dr As DataRow
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then

                For Each dr In ds.Tables(0).Rows
                    ' Rows marked deleted are skipped. Every other row becomes its own label
                    ' request with a fresh collection.
                    If dr.RowState <> DataRowState.Deleted Then

                        Dim printInfo As New clsPrintLabelInfo

                        Dim valueCollection As New Collections.Specialized.NameValueCollection
                        ReturnInfoForBarCodePrinting(dr, valueCollection)

                        printInfo.intCompanyID = m_CompanyID
                        ' The operation code comes from the same Type switch as the data query.
                        ' Receiving rows therefore print under the receiving operation and
                        ' delivery rows under the delivery one.
                        Select Case m_PrintingOptionsInfo.Type
                            Case STR_PREVIEW_TXN_STOCK_RECEIVING
                                printInfo.strOperation = CORE_BARCODE_PRINT_GD_RECV_MASTER
                            Case STR_PREVIEW_TXN_STOCK_DELIVERY
                                printInfo.strOperation = CORE_BARCODE_PRINT_STK_DLVR
                        End Select

                        printInfo.PreviewOnly = False
                        printInfo.PrintValue = valueCollection
                        HandleDBPrintingStatus(printInfo)
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills namedCollection with every column of dr as text keyed by column name. Set overwrites,
    ''' so order matters: row values come first, then non-blank shelf lookup values, then
    ''' DocumentPrintDate and PrintBy, and later sources win on a shared name. A Nothing row leaves
    ''' the collection untouched, not even cleared.
    ''' </summary>
    Protected Sub ReturnInfoForBarCodePrinting(ByRef dr As DataRow, _
                                               ByRef namedCollection As System.Collections.Specialized.NameValueCollection)
        If dr IsNot Nothing Then
            namedCollection.Clear()
            Dim COL As DataColumn
            For Each COL In dr.Table.Columns
                ' IsDate is tested before IsNumeric, so any value that parses as a date gets
                ' CONST_SETTING_DATEFORMAT. Numeric values are normalized through GetDouble before
                ' ToString, and everything else uses plain ToString.
                If IsDate(dr.Item(COL)) Then
                    namedCollection.Set(COL.ColumnName, Format(CDate(dr(COL).ToString), _
                                                                CONST_SETTING_DATEFORMAT))
                Else
                    If IsNumeric(dr.Item(COL)) Then
                        namedCollection.Set(COL.ColumnName, GetDouble(dr.Item(COL)).ToString)
                    Else
                        namedCollection.Set(COL.ColumnName, dr.Item(COL).ToString)
                    End If
                End If
            Next

            'add shelf info
            If dr.Table.Columns.Contains("Shelf") Then
                Dim drSub As DataRow
                ' The Shelf column's text is the lookup key. Columns of the found row replace
                ' same-named entries only when their trimmed text is not blank, so a blank lookup
                ' field keeps the row's own value.
                drSub = LookupItem(oDBEngine, _
                        m_CompanyID, _
                        dr.Item("Shelf").ToString, True)
                If drSub IsNot Nothing Then
                    For Each COL In drSub.Table.Columns
                        If drSub.Item(COL).ToString.Trim <> String.Empty Then
                            namedCollection.Set(COL.ColumnName, drSub.Item(COL).ToString)
                        End If
                    Next
                End If
            End If

            ' Set last so these two keys always hold the print time and the current user, even if
            ' the row or shelf data had columns with the same names.
            namedCollection.Set("DocumentPrintDate", Format(Now, _
                                                               CONST_SETTING_LONGDATETIMEFORMAT))

            namedCollection.Set("PrintBy", UserInfo.UserName)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 for the two supported transaction types and -1 for any other. The caller tests
    ''' only for a negative value.
    ''' </summary>
    Protected Function VerifyCanPrintBarCode() As Integer
        Dim intResult As Integer = 0

        Select Case m_PrintingOptionsInfo.Type
            Case STR_PREVIEW_TXN_STOCK_RECEIVING, STR_PREVIEW_TXN_STOCK_DELIVERY
                intResult = 0
            Case Else
                intResult = -1
        End Select

        Return intResult

    End Function

    Private Sub XtraFrmSPPrintOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether from cmdClose or the window frame. CalledPrinting therefore
        ' hands back PrintStatus 0 whatever was printed.
        m_PrintingOptionsInfo.PrintStatus = 0
    End Sub

    Private Sub XtraFrmSPPrintOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyDefaultSkin(Me)
    End Sub

End Class
