' Plain stand-in for the DevExpress.XtraGrid.Views.Grid.Customization namespace: the column chooser
' lists the view's columns; checking one shows it, unchecking hides it.
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Grid.Customization

    Public Class CustomizationForm
        Inherits Form

        Private ReadOnly _view As GridView
        Private ReadOnly _list As New CheckedListBox() With {.Dock = DockStyle.Fill, .CheckOnClick = True}

        Public Sub New(view As GridView)
            _view = view
            Text = DevExpress.XtraGrid.Localization.GridLocalizer.GetString(DevExpress.XtraGrid.Localization.GridStringId.CustomizationFormText)
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            ShowInTaskbar = False
            If view.CustomizationFormBounds.Width > 0 Then
                StartPosition = FormStartPosition.Manual : Bounds = view.CustomizationFormBounds
            Else
                Size = New Size(220, 300)
            End If
            Controls.Add(_list)
            For Each c As GridColumn In view.Columns
                If c.OptionsColumn.ShowInCustomizationForm Then _list.Items.Add(c, c.Visible)
            Next
            ' Checking an item here toggles the column's Visible at once, unlike the classic
            ' DevExpress column chooser, which lists hidden columns to drag onto the header panel.
            AddHandler _list.ItemCheck, Sub(s, e) DirectCast(_list.Items(e.Index), GridColumn).Visible = (e.NewValue = CheckState.Checked)
        End Sub
    End Class

End Namespace
