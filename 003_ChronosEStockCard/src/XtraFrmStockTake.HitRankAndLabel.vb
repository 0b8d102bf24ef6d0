' Adds two button handlers to the stock take form: one opens the item movement definition dialog,
' the other prints one label per eligible row of the form's first data table. For each row, a
' name-value collection keyed by label fields is built, taking display names over codes, today's
' date and the close-count remark. That collection is wrapped in a label info record, appended to
' the shared list, and sent to a new printing engine while the database is open. Rows are printed
' one at a time, and a listed failure status shows its message and ends the whole run.
Imports System.Collections.Specialized

Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Native
Imports eStockCardCustomReport

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration Variable"
    ''' <summary>
    ''' Used as the Remark on every label; Trim is called on it, so it must hold a string before a
    ''' print run or the outer handler reports a null reference error.
    ''' </summary>
    Dim mCloseCount As String
    ''' <summary>
    ''' Holds the label records built by the latest print run; Clear is called on it first, so it
    ''' must already be created.
    ''' </summary>
    Dim m_arrPrintLabelInfo As ArrayList

#End Region

#Region "Deffinition For Item Movement Line"
    ''' <summary>
    ''' Shows the definition dialog modally, so this handler returns only after it closes; its
    ''' result is not read.
    ''' </summary>
    Private Sub hitrank_Click(sender As System.Object, e As System.EventArgs) Handles cmdHitRank.Click
        Dim frmItemMovDef As XtraFrmItemMovDef = New XtraFrmItemMovDef()
        frmItemMovDef.ShowDialog()
    End Sub
#End Region

#Region "Print Label"

    Private Sub cmdPrintLbl_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintLbl.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clearing first keeps only this run's records; after an early exit the list still
            ' holds the records built up to and including the failing row.
            m_arrPrintLabelInfo.Clear()
            Dim oDS As DataSet = Me.ods.Table.DataSet
            For i As Integer = 0 To oDS.Tables(0).Rows.Count - 1 Step 1

                ' A row is skipped when tkExcludeFromPrint is true or its trimmed Status equals
                ' gc_Completed; a DBNull in tkExcludeFromPrint makes CBool throw, which the outer
                ' Catch reports and which ends the run.
                If Not (CBool(oDS.Tables(0).Rows(i).Item("tkExcludeFromPrint")) OrElse (oDS.Tables(0).Rows(i).Item("Status").ToString().Trim() = gc_Completed)) Then
                    Dim prLabelInfoList As New NameValueCollection
                    prLabelInfoList.Set(LabelField.ItemNo, oDS.Tables(0).Rows(i).Item("ItemNo").ToString().Trim())
                    ' This and the following pairs take the descriptive column and fall back to
                    ' the code column when the descriptive value trims to empty; a DBNull also
                    ' becomes an empty string through ToString, so it falls back too. For example,
                    ' tkPkt_Name "  " with tkPkt "A1" gives PKT "A1".
                    If oDS.Tables(0).Rows(i).Item("Desc").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.ItemDesc, oDS.Tables(0).Rows(i).Item("ItemDesc").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.ItemDesc, oDS.Tables(0).Rows(i).Item("Desc").ToString().Trim())
                    End If

                    If oDS.Tables(0).Rows(i).Item("tkPkt_Name").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.PKT, oDS.Tables(0).Rows(i).Item("tkPkt").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.PKT, oDS.Tables(0).Rows(i).Item("tkPkt_Name").ToString().Trim())
                    End If

                    ' The sub-packet label takes tkPkt_SubName, falling back to tkSPkt.
                    If oDS.Tables(0).Rows(i).Item("tkPkt_SubName").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.SPKT, oDS.Tables(0).Rows(i).Item("tkSPkt").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.SPKT, oDS.Tables(0).Rows(i).Item("tkPkt_SubName").ToString().Trim())
                    End If

                    If oDS.Tables(0).Rows(i).Item("tkFloor_Name").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.Floor, oDS.Tables(0).Rows(i).Item("tkFloor").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.Floor, oDS.Tables(0).Rows(i).Item("tkFloor_Name").ToString().Trim())
                    End If

                    ' The sub-floor label takes tkFlr_SubName, falling back to tkSFloor.
                    If oDS.Tables(0).Rows(i).Item("tkFlr_SubName").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.SFloor, oDS.Tables(0).Rows(i).Item("tkSFloor").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.SFloor, oDS.Tables(0).Rows(i).Item("tkFlr_SubName").ToString().Trim())
                    End If

                    If oDS.Tables(0).Rows(i).Item("tkZone_Name").ToString().Trim() = String.Empty Then
                        prLabelInfoList.Set(LabelField.Zone, oDS.Tables(0).Rows(i).Item("tkZone").ToString().Trim())
                    Else
                        prLabelInfoList.Set(LabelField.Zone, oDS.Tables(0).Rows(i).Item("tkZone_Name").ToString().Trim())
                    End If

                    ' Today is read for each row, so the printed date comes from the moment that
                    ' row's record is built.
                    prLabelInfoList.Set(LabelField.DatePrinted, Format(Today, gc_dtePickerDateMask))
                    prLabelInfoList.Set(LabelField.Remark, mCloseCount.Trim())

                    Dim prLabelInfo As New clsPrintLabelInfo
                    ' A new engine instance is created for every printed row.
                    Dim prPrint_engine As New clsLabelPrintingEngine

                    prLabelInfo.intCompanyID = m_intCompanyID
                    prLabelInfo.strOperation = OperationCode.STOCK_TAKE

                    ' PreviewOnly False sends each label straight to printing instead of showing a
                    ' preview.
                    prLabelInfo.PreviewOnly = False
                    prLabelInfo.PrintValue = prLabelInfoList

                    ' The record is added before printing is attempted, so a record whose print
                    ' fails is still in the list.
                    m_arrPrintLabelInfo.Add(prLabelInfo)

                    ' The database is opened before each print call. CloseDB below runs after the
                    ' print call in every case, including a listed failure or an exception.
                    m_objSetting.OpenDB()
                    Try

                        ' Any status not listed in the Select Case, including success, falls
                        ' through, and the loop goes on to the next row.
                        Dim eStatus As clsLabelPrintingEngine.PrintStatus = prPrint_engine.PrintLabelByName(m_objSetting, prLabelInfo)

                        ' Each listed status shows its own resource message, restores the cursor
                        ' and leaves the Sub, so the remaining rows are not printed while labels
                        ' already sent stay printed.
                        Select Case eStatus
                            Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                        End Select

                    Finally
                        ' Runs on every Exit Sub in the Select Case and on any exception from the
                        ' print call, so each OpenDB made above is paired with a close.
                        m_objSetting.CloseDB()
                    End Try
                End If

            Next

            ' Reached only when every row was processed without a listed failure or an exception.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception from reading rows, opening the database or printing ends up here. The
            ' remaining rows are skipped and only the exception message is shown.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

#End Region

End Class
