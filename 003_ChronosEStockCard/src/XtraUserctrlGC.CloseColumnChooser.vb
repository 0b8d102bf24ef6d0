' Adds a method to the partial user control that hides an open column customization form, and does
' nothing when no form is present.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid

Partial Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Sub CloseReportColumnChooser()
        ' Both Nothing checks stop a null reference error when there is no form to hide; Hide only
        ' makes the form invisible and does not dispose it.
        If Not gv Is Nothing AndAlso Not gv.CustomizationForm Is Nothing Then gv.CustomizationForm.Hide()
    End Sub
End Class
