Imports System.Data
Imports System.Collections.Generic
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

Public Class WarehouseTests

    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic

    ' A control or field of a screen, which the program keeps Friend or Private.
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        Dim p = owner.GetType.GetProperty(name, Any)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType.GetField(name, Any).GetValue(owner), T)
    End Function

    ' Presses a button of the operation menu or of a screen.
    Private Shared Sub Press(owner As Object, button As String)
        Dim c = Part(Of Control)(owner, button)
        c.GetType.GetMethod("PerformClick").Invoke(c, Nothing)
    End Sub

    ' The screens tell the user with message boxes; this answers each one and keeps its caption.
    Private Shared ReadOnly Said As New List(Of String)
    Private Shared WithEvents Answerer As New Timer With {.Interval = 100}
    Private Shared Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible Then
                Said.Add(f.Text)
                f.DialogResult = DialogResult.OK
                f.Close()
            End If
        Next
    End Sub

    ' The main window and its operation menu, as the login leaves them.
    Private Shared Function OperationMenu() As XtraUserCtrlOperationMenu
        Globals.g_MainForm = New XtraFrmMain
        Said.Clear()
        Answerer.Start()
        Return New XtraUserCtrlOperationMenu
    End Function

    ' The transfer screen opened from the operation menu, with serial S1 (5 PCS of BOLT at A1) found and ticked for B1.
    Private Shared Function TransferScreenWithStockFound(s As ProgramSession) As XtraFrmStockTransfer
        s.Execute("INSERT INTO StockTable (CompanyID, ItemCode, ItemUOM, LocationCode, Quantity, SerialNo, Status) VALUES (@p0, 'BOLT', 'PCS', 'A1', 5, 'S1', 0)", Globals.g_CompanyID)
        s.Execute("INSERT INTO LocationBalQtyLimit (CompanyID, LocationCode, ItemCode, ItemUOM, BalanceQty) VALUES (@p0, 'A1', 'BOLT', 'PCS', 5)", Globals.g_CompanyID)
        Press(OperationMenu(), "cmdStockTrans")
        Dim frm = Globals.g_MainForm.frmStockTransfer
        Press(frm, "cmdFind")
        Dim gv = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv")
        Assert.Equal(1, gv.RowCount)
        gv.SetRowCellValue(0, "Chk", True)
        gv.SetRowCellValue(0, "NewLocation", "B1")
        Return frm
    End Function

    ' J24: the stock found is ticked, given B1 and saved as an open transfer (before and after lines).
    <Fact>
    Public Sub TransferOfFoundStockIsSavedOpen()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Press(frm, "cmdSave")
            Dim txn = Part(Of Control)(frm, "txtTxnNo").Text
            Assert.Equal({"Msg_Title_INFO"}, Said.ToArray)
            Assert.Equal(1, CInt(s.Scalar("SELECT StatusCode FROM S_StockTransferMaster WHERE TxnNo = @p0", txn)))
            Assert.Equal("A1", CStr(s.Scalar("SELECT LocationCode FROM S_StockTransferDetailBefore WHERE TxnNo = @p0", txn)))
            Assert.Equal("B1", CStr(s.Scalar("SELECT LocationCode FROM S_StockTransferDetailAfter WHERE TxnNo = @p0", txn)))
        End Using
    End Sub

    ' More than the serial holds is refused with a warning and nothing is saved.
    <Fact>
    Public Sub TransferOfMoreThanTheBalanceIsRefused()
        Using s = ProgramSession.Start()
            Dim frm = TransferScreenWithStockFound(s)
            Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gv").SetRowCellValue(0, "TransferQty", 9)
            Press(frm, "cmdSave")
            Assert.Equal({"Msg_Title_WAR"}, Said.ToArray)
            Assert.Equal(0, CInt(s.Scalar("SELECT COUNT(*) FROM S_StockTransferMaster")))
        End Using
    End Sub

    ' The rows the opening-inventory workbook hands on (clsIN.GetInventoryDsFromExcel reads the
    ' sheet through OleDb, which Mono lacks): a table named IN with the sheet's columns.
    Private Shared Function Sheet(ParamArray columns() As String) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("IN")
        For Each c In columns
            ds.Tables("IN").Columns.Add(c)
        Next
        Return ds
    End Function

    ' A sheet without the four columns is refused before anything is read.
    <Fact>
    Public Sub ImportRefusesSheetWithoutQuantityColumn()
        Dim msg As String = String.Empty
        Assert.Equal(-5, New clsIN().ImportInventoryUsingExcelFile(Nothing, Sheet("LocationCode", "ItemCode", "ItemUOM"), msg))
    End Sub

End Class
