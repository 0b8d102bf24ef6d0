' Brings DevExpress layout, editor, grid, rich-edit and office namespaces into scope, along with
' Windows Forms and security permissions, for clsLayoutmanagement. That class declares no fields
' or methods, so it holds no state and runs no code.
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Layout.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.Data
Imports DevExpress.XtraRichEdit.Model
Imports System.Windows.Forms
Imports DevExpress.XtraRichEdit
Imports DevExpress.Office.Utils
Imports DevExpress.Office.PInvoke
Imports DevExpress.Office
Imports System.Security.Permissions

Public Class clsLayoutmanagement


End Class
