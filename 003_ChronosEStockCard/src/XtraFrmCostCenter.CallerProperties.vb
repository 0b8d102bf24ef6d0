' Partial form half holding public auto-properties for a table mode, table name, dataset and
' focused row, plus a close-button handler.
Imports System.Resources

Partial Public Class XtraFrmCostCenter
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton

    ' property
    Public Property TableMode() As String

    Public Property TableName() As String

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Auto-implemented, so it stays Nothing until something assigns it.
    ''' </summary>
    Public Property OriginalDs() As System.Data.DataSet

    Public Property FocusedRow() As System.Data.DataRow

End Class
