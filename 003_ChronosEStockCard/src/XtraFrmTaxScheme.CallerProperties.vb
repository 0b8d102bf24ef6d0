' Adds caller-settable state to the form (a table mode and name, a DataSet and a focused DataRow)
' and closes the form when the close button is clicked.
Imports Chronos.EStockCard.Util
Imports Chronos.EStockCard.DLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.Parameters
Imports System.Data.SqlClient
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls
Imports System.ServiceProcess
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.SettingControlProperties
Imports cpmControl
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Controls

Partial Public Class XtraFrmTaxScheme
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' WithEvents lets methods bind to this button's events through Handles clauses.
    ''' </summary>
    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton

    Public Property TableMode As String
    Public Property TableName As String

#Region "Close Form"

    ''' <summary>
    ''' Close raises the form's closing events, so a FormClosing handler can still cancel it.
    ''' </summary>
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' These auto-properties do no validation and stay Nothing until a caller assigns them.
    ''' </summary>
    Public Property OriginalDs As DataSet
    Public Property FocusedRow() As DataRow


End Class
