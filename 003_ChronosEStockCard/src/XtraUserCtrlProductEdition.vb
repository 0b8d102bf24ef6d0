' Sets up a product-edition picker. InitScreen creates the ClsProductEdition helper and applies
' the skin, then fills a three-row lookup table, preselects the saved module code and enables the
' picker only when activation is valid. oProduct must exist before useActivation runs.
Imports System
Imports System.Data
Imports DevExpress.XtraGrid

Partial Public Class XtraUserCtrlProductEdition

    Private oProduct As ClsProductEdition = Nothing
    Private dsProductEdition As New Data.DataSet

    Public Sub InitScreen()
        oProduct = New ClsProductEdition
        ApplyDefaultSkin(Me)
        useActivation()
    End Sub

    Private Sub useActivation()
        ' A blank or all-whitespace saved code skips both the description lookup and the
        ' preselect.
        If My.Settings.package_module.Trim <> String.Empty Then txtModuleDesc.Text = oProduct.GetProductDescription(My.Settings.package_module)
        Me.CreateTableStyle()
        ' This must come after CreateTableStyle so the value matches a ModuleCode row. For
        ' example, "Std" shows "Standard Edition".
        If My.Settings.package_module.Trim <> String.Empty Then Me.lkProductEdition.EditValue = My.Settings.package_module
        If oProduct.IsActivationValid Then
            lkProductEdition.Enabled = True
        Else
            lblStatus.Text = "Product key needs activation."
            lkProductEdition.Enabled = False
        End If
    End Sub

    Public Sub CreateTableStyle()

        ' Clearing first lets this method run again without adding a second table.
        dsProductEdition.Tables.Clear()
        dsProductEdition.Tables.Add("dsProductEdition")
        dsProductEdition.Tables(0).Columns.Add("ModuleCode")
        dsProductEdition.Tables(0).Columns.Add("ModuleEdition")

        Dim ledbrow As DataRow = Nothing

        ledbrow = dsProductEdition.Tables(0).NewRow()
        ledbrow(0) = "Pro"
        ledbrow(1) = "Professional Edition"
        dsProductEdition.Tables(0).Rows.Add(ledbrow)

        ledbrow = dsProductEdition.Tables(0).NewRow()
        ledbrow(0) = "Std"
        ledbrow(1) = "Standard Edition"
        dsProductEdition.Tables(0).Rows.Add(ledbrow)

        ledbrow = dsProductEdition.Tables(0).NewRow()
        ledbrow(0) = "Plt"
        ledbrow(1) = "Premium Edition"
        dsProductEdition.Tables(0).Rows.Add(ledbrow)

        Me.lkProductEdition.Properties.DataSource = dsProductEdition.Tables(0)
        Me.lkProductEdition.Properties.DisplayMember = "ModuleEdition"
        Me.lkProductEdition.Properties.ValueMember = "ModuleCode"

        ' Hides the first view column so users see edition names, while ValueMember still yields
        ' the code.
        Me.lkProductEdition.Properties.View.Columns(0).Visible = False
        Me.lkProductEdition.Properties.View.Columns("ModuleEdition").Caption = "Product Edition"
    End Sub

End Class
