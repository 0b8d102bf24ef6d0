''' <summary>
''' SQL text of the import wizard's master-data and opening-stock import (XtraFrmImport.ImportData):
''' the master tables, and a work table (tbTransactionMonthlyImport) the imported items' opening
''' transactions are collected in before the stock is updated from it; the wizard joins the
''' pieces with the file's values and drops the work table at the end.
''' </summary>
Friend NotInheritable Class EStockCardQueries

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The one work-table name shared by every statement below, so the statements that create,
    ''' fill, update, read and drop it all address the same table.
    ''' </summary>
    Private Const WorkTable As String = "tbTransactionMonthlyImport"
    ''' <summary>
    ''' Holds one transaction date per item; the work table's MinDate and MaxDate and the select's
    ''' item filter are read from it.
    ''' </summary>
    Private Const DailyTable As String = "tbTransactionDailyImport"

    Public Shared ReadOnly Property GetProductTableName As String
        Get
            ' Only the head of the INSERT is returned; the caller appends the column list and the
            ' values.
            Return "INSERT INTO item_master"
        End Get
    End Property

    Public Shared ReadOnly Property GetCustomerTableName As String
        Get
            Return "INSERT INTO customer"
        End Get
    End Property

    Public Shared ReadOnly Property GetSupplierTableName As String
        Get
            Return "INSERT INTO supplier"
        End Get
    End Property

    Public Shared ReadOnly Property GetTBTransactionMonthlyImportName As String
        Get
            Return WorkTable
        End Get
    End Property

    Public Shared ReadOnly Property GetTBTransactionDailyImportName As String
        Get
            Return DailyTable
        End Get
    End Property

    Public Shared ReadOnly Property GetTBTransactionDailyImportString As String
        Get
            ' The trailing space lets a column list follow directly.
            Return "INSERT INTO " & DailyTable & " "
        End Get
    End Property

    ''' <summary>Creates the work table (for the stock table's import).</summary>
    Public Shared Function GetTransactionMonthlyCreateTableQueryString(ByVal db As DBsetting, ByVal table As XtraFrmImport.LutTableCode) As String
        ' The OBJECT_ID guard makes a second call, or a call after an earlier run left the table
        ' behind, a no-op instead of an error. Every column is nullable so later UPDATEs can fill
        ' TxnCode, Qty, prices and dates in separate steps. The decimal(18,4) columns keep four
        ' decimal places.
        Return "IF OBJECT_ID('" & WorkTable & "') IS NULL CREATE TABLE " & WorkTable & " (TableName nvarchar(50) NULL, ItemCode nvarchar(100) NULL, TxnCode nvarchar(50) NULL, CreateBy nvarchar(50) NULL, " &
               "Qty decimal(18,4) NULL, Price decimal(18,4) NULL, MinPrice decimal(18,4) NULL, MaxPrice decimal(18,4) NULL, MinDate datetime NULL, MaxDate datetime NULL)"
    End Function

    Public Shared Function GettbTransactionMonthlyDropTable() As String
        ' The same guard in reverse: dropping a table that is not there does nothing.
        Return "IF OBJECT_ID('" & WorkTable & "') IS NOT NULL DROP TABLE " & WorkTable
    End Function

    ''' <summary>Start of the statement that copies the imported rows of a table into the work table.</summary>
    Public Shared Function GettbTransactionMonthlyColumnImportString(ByVal table As String) As String
        ' TableName is always the first column; the caller lists the remaining columns before the
        ' value piece closes the list.
        Return "INSERT INTO " & WorkTable & " (TableName, "
    End Function

    Public Shared Function GettbTransactionMonthlyValueImportString(ByVal table As String) As String
        ' Doubling quotes keeps a name such as O'Brien inside the literal as 'O''Brien'. The
        ' trailing ", " expects the caller's column expressions and source.
        Return ") SELECT '" & table.Replace("'", "''") & "', "
    End Function

    ''' <summary>The caller appends the user and the closing quote.</summary>
    Public Shared Function GettbTransactionMonthlyWhereString() As String
        Return " WHERE CreateBy = '"
    End Function

    Public Shared ReadOnly Property GettbTransactionMonthlySelectString As String
        Get
            Return "SELECT "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlySelectStringFrom As String
        Get
            ' Opens an IN subquery; the caller names the daily column to match and the next
            ' property closes it, giving SELECT … FROM work WHERE ItemCode IN (SELECT ItemCode
            ' FROM daily).
            Return " FROM " & WorkTable & " WHERE ItemCode IN (SELECT "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlySelectStringWhere As String
        Get
            Return " FROM " & DailyTable & ")"
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdateString As String
        Get
            Return "UPDATE " & WorkTable & " SET "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdateSelectStringMin As String
        Get
            ' A correlated subquery per work row; an item with no daily row gets NULL.
            Return "MinDate = (SELECT MIN(TxnDate) FROM " & DailyTable & " d WHERE d.ItemCode = " & WorkTable & ".ItemCode), "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdateSelectStringMax As String
        Get
            Return "MaxDate = (SELECT MAX(TxnDate) FROM " & DailyTable & " d WHERE d.ItemCode = " & WorkTable & ".ItemCode), "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdatePrice As String
        Get
            ' SQL Server evaluates every SET expression on the pre-update row, so MinPrice and
            ' MaxPrice fall back to ISNULL(Price, 0) themselves. With Price NULL, all three become
            ' 0. With Price 5 and MinPrice NULL, MinPrice becomes 5.
            Return "Price = ISNULL(Price, 0), "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdatePriceMin As String
        Get
            Return "MinPrice = ISNULL(MinPrice, ISNULL(Price, 0)), "
        End Get
    End Property

    Public Shared ReadOnly Property GettbTransactionMonthlyUpdatePriceMax As String
        Get
            ' Must be the last SET piece, since it opens WHERE 1 = 1 AND ( and the caller appends
            ' the condition and the closing parenthesis.
            Return "MaxPrice = ISNULL(MaxPrice, ISNULL(Price, 0)) WHERE 1 = 1 AND ("
        End Get
    End Property

    ' Pieces of the statements that record an imported item's opening transaction: the caller puts
    ' the transaction code, the user and the item code between them, in this order.
    Private Shared ReadOnly DailyParts As String() = {
        "",
        " INSERT INTO " & DailyTable & " (TxnCode, CreateBy, ItemCode, TxnDate) SELECT ",
        "'",
        "', '",
        "' WHERE NOT EXISTS (SELECT 1 FROM " & DailyTable & " WHERE TxnCode = '",
        "' AND CreateBy = '",
        "' AND ItemCode = '",
        "'); ",
        " UPDATE " & DailyTable & " SET TxnDate = GETDATE() WHERE CreateBy = '",
        "' AND TxnCode = '",
        "' AND TxnDate IS NULL AND CreateBy = '",
        "'; "}

    ''' <summary>
    ''' Pieces alternate with caller values. Parts 1–6 set the code only on rows whose TxnCode is
    ''' still NULL, so a repeated run keeps the first code. Parts 7–9 turn a NULL Qty into 0.
    ''' </summary>
    Private Shared ReadOnly MonthlyParts As String() = {
        "",
        " UPDATE " & WorkTable & " SET TxnCode = ",
        "'",
        "' WHERE TxnCode IS NULL AND TableName = '",
        "' AND CreateBy = '",
        "' AND ItemCode = '",
        "'; ",
        " UPDATE " & WorkTable & " SET Qty = ISNULL(Qty, 0) WHERE CreateBy = '",
        "' AND ItemCode = '",
        "'",
        " AND (CreateBy = '",
        "' OR TxnCode = '",
        "' OR TxnCode = '",
        "') AND CreateBy = '",
        "'; "}

    Public Shared Function GetTransactionDailyImportPart(ByVal part As Integer) As String
        ' Index 0 is an empty string and valid indexes run 0–11. The index is not checked, so any
        ' other value raises IndexOutOfRangeException.
        Return DailyParts(part)
    End Function

    Public Shared Function GetTransactionMonthlyImportPart(ByVal part As Integer) As String
        ' Valid indexes run 0–14 and index 0 is empty; out-of-range values raise
        ' IndexOutOfRangeException.
        Return MonthlyParts(part)
    End Function

End Class
