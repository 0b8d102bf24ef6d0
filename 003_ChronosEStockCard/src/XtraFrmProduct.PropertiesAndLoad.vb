' Sets up and tears down the product form's look and input rules. On load it skins the grids and
' controls, runs InitializeFormValues, attaches key-press filters to the numeric boxes, and
' restores the user's saved custom-info layout from XML. On closing it writes that layout back
' under the same "PRODUCT" key, user ID and file name, so the load and save calls must stay
' matched.
Imports DevExpress.XtraEditors
Imports Chronos.eStockCard.Common
Imports System.Data.SqlClient

Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property TableMode As String
    Public Property OriginalDs As DataSet
    Public Property FocusedRow As DataRow
    Private Sub XtraFrmProduct_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.ToolTipItem.HideHint()
        Me.ToolTipReorderlvl.HideHint()
        SaveModuleUserXML(Me.LayoutControlProductCustomInfo, "PRODUCT", LoginInfo.UserID, sXMLFileName)
    End Sub
#Region "Prop Variables"
    Property IsSaved() As Boolean
#End Region

#Region "event region"
    ''' <summary>
    ''' Caps the text length of the code, description, spec, category, group and supplier part
    ''' number editors; it has no Handles clause, so it runs only where it is attached as a handler.
    ''' </summary>
    Private Sub ModSetValues(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs)
        'Viewing purposes
        '*****Filters
        Me.txtItemCode.Properties.MaxLength = 30
        Me.txtItemdesc.Properties.MaxLength = 90
        Me.txtItemSpec.Properties.MaxLength = 90
        Me.cmbItemCategory.Properties.MaxLength = 50
        Me.cmbItemGroup.Properties.MaxLength = 50

        Me.txtSupplierPartNo.Properties.MaxLength = 50

    End Sub
    Private Sub XtraFrmProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call ApplyDefaultSkin(Me)
        Call setActiveBackColor(Me)
        ApplyDefaultSkinGridView(Me.GridViewItemAlt, Me.GridCtrlItemAlt, False, False)
        ApplyDefaultSkinGridView(Me.GridViewPacking, Me.GridCtrlPacking, False, False)
        ApplyDefaultSkinGridView(Me.GridViewUOMMatrix, Me.GridCtrlUOMMatrix, False, False)

        Dim ArrLstExclude As New ArrayList
        ' Controls named in this list are left out of ApplyDefaultThemeControl, so the genealogy
        ' tab page and its settings group box keep their own look.
        ArrLstExclude.Add("XtraTabPageGenealogy")
        ArrLstExclude.Add("grpbox_GenealogySettings")
        Call ApplyDefaultThemeControl(Me, ArrLstExclude)

        Call InitializeFormValues()

        ' This loop visits only the direct children of XtraTabPageMain.
        For Each c As Control In XtraTabPageMain.Controls
            Call DefaultColorControl(c)
        Next

        DateEditFormat(reserve_col11.DateTime, reserve_col11)
        DateEditFormat(reserve_col12.DateTime, reserve_col12)

        ' Lead time, shelf life and warranty use cleanDigitKeyPress; the level and quantity boxes
        ' use cleanDecimalKeyPress.
        AddHandler Me.txtLeadTime.KeyPress, AddressOf cleanDigitKeyPress

        AddHandler Me.txtShelfLife.KeyPress, AddressOf cleanDigitKeyPress

        'REORDER Qty N REORDER LVL digit only 
        AddHandler Me.txtMaxLevel.KeyPress, AddressOf cleanDecimalKeyPress
        AddHandler Me.txtMinLevel.KeyPress, AddressOf cleanDecimalKeyPress

        AddHandler Me.txtReorderlvl.KeyPress, AddressOf cleanDecimalKeyPress
        AddHandler Me.txtReorderQty.KeyPress, AddressOf cleanDecimalKeyPress

        AddHandler Me.txtItemWarranty.KeyPress, AddressOf cleanDigitKeyPress

        'heavy card cust info thick or white-FLAT
        If CanUserCustomizeLayout(LoginInfo) Then
            Me.sbCustomization.Enabled = True
        Else
            Me.sbCustomization.Enabled = False
        End If

        Dim bList_available As Boolean = LoadModuleUserXML(Me.LayoutControlProductCustomInfo, "PRODUCT", LoginInfo.UserID, sXMLFileName)
        ' The flag is set to True after UpgradePad runs, so the padding upgrade is applied once,
        ' after the saved layout has been loaded, and skipped while the setting stays True.
        If My.Settings.UpgProductPad = False Then
            clsUpgradePadding.UpgradePad(Me.LayoutControlProductCustomInfo, objcls)
            My.Settings.UpgProductPad = True
        End If

    End Sub

#End Region

End Class
