' Part of the general editor form: it closes the form, lets the form's layout fields be
' customized, and refreshes a table's custom info from the form's contents. Custom info is
' refreshed in a fixed order: standard-mode rows are deleted first, then rebuilt from this form,
' then inserted.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data
Imports eStockCard3.clsCacheDTGridLayout
Imports DevExpress.Utils
Imports clsMigrationTools


Partial Public Class XtraFrmGeneralEditor
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton

#Region "Declaration"
    Public Property TableMode As String
    Public Property TableName As String
''' <summary>
''' The rows built from this form with the table name are inserted only after that table's
''' standard-mode custom info has been deleted.
''' </summary>
Public Overloads Sub CustomInfoOperation(table As String)
        Dim objOp As New clsCustomInfoOp
        Dim arrlist As New ArrayList()
        objOp.DeleteCustomInfo(table, clsCustomInfoOp.InternalMode.Standard) 'Delete previous custom Info data 
        arrlist = objOp.UpdateCustomInfo(table, Me)
        objOp.InsertCustomInfo(arrlist, clsCustomInfoOp.InternalMode.Standard)  'Finally, insert the new custom info data for the selected table
    End Sub
#End Region

#Region "Handle Events"
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


#End Region

#Region "Global Editing of Columns"
#Region "Properties"
    Property OriginalDs As DataSet
    Property FocusedRow As DataRow
#End Region
#End Region

    Private Sub sbCustomization_Click(sender As Object, e As System.EventArgs) Handles sbCustomization.Click
        ' The Tag of frmCustomFields is copied onto the layout control before CustomizeColumns is
        ' called, so it is already set during that call.
        LayoutControlGeneralEditor.Tag = frmCustomFields.Tag
        CustomizeColumns(LayoutControlGeneralEditor, sbCustomization, "Custom&ize Fields")

    End Sub
End Class
