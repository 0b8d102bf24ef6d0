' Handlers for the sales menu control: mouse hover and leave handlers highlight a label or rich
' text box and then restore it, and each button click opens a sales screen through goMain. Every
' sales click handler first selects the matching node in goMain.tvSales by name with
' SetClickNodeOnName, then calls CallSalesModuleScreen, so the tree and the opened screen stay in
' step.
Imports DevExpress.XtraEditors

Partial Public Class XtraUserCtrlSalesMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Hover events for labels on 
    Public Sub HandlerMouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only labels and rich text boxes react; any other sender is ignored.
        If TypeOf sender Is DevExpress.XtraEditors.LabelControl Then
            DirectCast(sender, DevExpress.XtraEditors.LabelControl).Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        ElseIf TypeOf sender Is System.Windows.Forms.RichTextBox Then
            ' A rich text box also gets all its text selected, so the whole entry shows as
            ' highlighted.
            DirectCast(sender, System.Windows.Forms.RichTextBox).SelectAll()
            DirectCast(sender, System.Windows.Forms.RichTextBox).BackColor = System.Drawing.Color.LightSteelBlue
        End If
    End Sub

    Public Sub HandlerMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is DevExpress.XtraEditors.LabelControl Then
            DirectCast(sender, DevExpress.XtraEditors.LabelControl).Appearance.BackColor = System.Drawing.Color.Transparent
        ElseIf TypeOf sender Is System.Windows.Forms.RichTextBox Then
            ' Restores the rich text box to the shared tree view colour rather than Transparent;
            ' the selection made on hover is left as it is.
            DirectCast(sender, System.Windows.Forms.RichTextBox).BackColor = g_TreeViewBackColor
        End If
    End Sub

    Private Sub cmdLocation_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs)
        ' Opens the settings screen for locations instead of going through the sales tree.
        goMain.CallSettingsScreen(My.Resources.String_COM_Location_Text)
    End Sub

    Private Sub cmdDO_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDO.Click
        ' These handlers use the button's own caption both as the tree node name and as the screen
        ' name, so the caption must match a node in tvSales.
        Call goMain.SetClickNodeOnName(goMain.tvSales, Me.cmdDO.Text)
        Call goMain.CallSalesModuleScreen(Me.cmdDO.Text)
    End Sub

    Private Sub cmdInv_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInv.Click

        ' Here the node name and the screen name come from two separate resource strings rather
        ' than from the button text.
        Call goMain.SetClickNodeOnName(goMain.tvSales, goLN.GetResourceString(12634))


        Call goMain.CallSalesModuleScreen(goLN.GetResourceString(12652))


    End Sub

    Private Sub cmdReceivePay_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceivePay.Click

        ' Same two-step pattern, again with separate resource strings for the node and the screen.
        Call goMain.SetClickNodeOnName(goMain.tvSales, goLN.GetResourceString(12653))
        Call goMain.CallSalesModuleScreen(goLN.GetResourceString(12687))

    End Sub

    Private Sub cmdPacking_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPacking.Click
        Call goMain.SetClickNodeOnName(goMain.tvSales, cmdPacking.Text)
        Call goMain.CallSalesModuleScreen(cmdPacking.Text)
    End Sub

    Private Sub cmdPicking_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPicking.Click
        Call goMain.SetClickNodeOnName(goMain.tvSales, cmdPicking.Text)
        Call goMain.CallSalesModuleScreen(cmdPicking.Text)
    End Sub

    Private Sub cmdSalesQuote_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalesQuote.Click
        Call goMain.SetClickNodeOnName(goMain.tvSales, cmdSalesQuote.Text)
        Call goMain.CallSalesModuleScreen(cmdSalesQuote.Text)
    End Sub

    Private Sub cmdSalesReturn_ControlClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalesReturn.Click
        Call goMain.SetClickNodeOnName(goMain.tvSales, cmdSalesReturn.Text)
        Call goMain.CallSalesModuleScreen(cmdSalesReturn.Text)
    End Sub

End Class
