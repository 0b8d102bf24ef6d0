Option Strict On
Option Explicit On

Namespace My

    ' The program's settings (My.Settings): every setting the code reads, as in My/Settings.settings.
    ' User-scoped values persist through Save and are carried from an earlier version by Upgrade.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' For Mono's settings save, which writes a setting still at its default as empty: each is set to its own value first.
        Private Sub MySettings_SettingsSaving(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CallUpgrade() As Boolean
            Get
                Return CType(Me("CallUpgrade"),Boolean)
            End Get
            Set
                Me("CallUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FirstClientSetup() As Boolean
            Get
                Return CType(Me("FirstClientSetup"),Boolean)
            End Get
            Set
                Me("FirstClientSetup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property first_time_login() As Boolean
            Get
                Return CType(Me("first_time_login"),Boolean)
            End Get
            Set
                Me("first_time_login") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property promptMigrate() As Boolean
            Get
                Return CType(Me("promptMigrate"),Boolean)
            End Get
            Set
                Me("promptMigrate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property standalone() As Boolean
            Get
                Return CType(Me("standalone"),Boolean)
            End Get
            Set
                Me("standalone") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property remove_sales_return_layout() As Boolean
            Get
                Return CType(Me("remove_sales_return_layout"),Boolean)
            End Get
            Set
                Me("remove_sales_return_layout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MigratedBefore() As Boolean
            Get
                Return CType(Me("MigratedBefore"),Boolean)
            End Get
            Set
                Me("MigratedBefore") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property showProductEdition() As Boolean
            Get
                Return CType(Me("showProductEdition"),Boolean)
            End Get
            Set
                Me("showProductEdition") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property allow_multiple_instance() As Boolean
            Get
                Return CType(Me("allow_multiple_instance"),Boolean)
            End Get
            Set
                Me("allow_multiple_instance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property direct_print_preview() As Boolean
            Get
                Return CType(Me("direct_print_preview"),Boolean)
            End Get
            Set
                Me("direct_print_preview") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property disable_stock_take_audit() As Boolean
            Get
                Return CType(Me("disable_stock_take_audit"),Boolean)
            End Get
            Set
                Me("disable_stock_take_audit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property disable_view_itemuom_excel() As Boolean
            Get
                Return CType(Me("disable_view_itemuom_excel"),Boolean)
            End Get
            Set
                Me("disable_view_itemuom_excel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property allow_group_picking_to_inv() As Boolean
            Get
                Return CType(Me("allow_group_picking_to_inv"),Boolean)
            End Get
            Set
                Me("allow_group_picking_to_inv") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property allowed_picking_order_by_salesorder() As Boolean
            Get
                Return CType(Me("allowed_picking_order_by_salesorder"),Boolean)
            End Get
            Set
                Me("allowed_picking_order_by_salesorder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property useTreeLoc() As Boolean
            Get
                Return CType(Me("useTreeLoc"),Boolean)
            End Get
            Set
                Me("useTreeLoc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CallLabelListLayUpgrade() As Boolean
            Get
                Return CType(Me("CallLabelListLayUpgrade"),Boolean)
            End Get
            Set
                Me("CallLabelListLayUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgAddRemoveListPad() As Boolean
            Get
                Return CType(Me("UpgAddRemoveListPad"),Boolean)
            End Get
            Set
                Me("UpgAddRemoveListPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgAlertModulePad() As Boolean
            Get
                Return CType(Me("UpgAlertModulePad"),Boolean)
            End Get
            Set
                Me("UpgAlertModulePad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgCustomerPad() As Boolean
            Get
                Return CType(Me("UpgCustomerPad"),Boolean)
            End Get
            Set
                Me("UpgCustomerPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmAdvancedSearchPad() As Boolean
            Get
                Return CType(Me("UpgFrmAdvancedSearchPad"),Boolean)
            End Get
            Set
                Me("UpgFrmAdvancedSearchPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmAlertAdressBookPad() As Boolean
            Get
                Return CType(Me("UpgFrmAlertAdressBookPad"),Boolean)
            End Get
            Set
                Me("UpgFrmAlertAdressBookPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmAlertConfigurationPad() As Boolean
            Get
                Return CType(Me("UpgFrmAlertConfigurationPad"),Boolean)
            End Get
            Set
                Me("UpgFrmAlertConfigurationPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmAlertEventPad() As Boolean
            Get
                Return CType(Me("UpgFrmAlertEventPad"),Boolean)
            End Get
            Set
                Me("UpgFrmAlertEventPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmAlertMessageViewerPad() As Boolean
            Get
                Return CType(Me("UpgFrmAlertMessageViewerPad"),Boolean)
            End Get
            Set
                Me("UpgFrmAlertMessageViewerPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmChangeGridNamePad() As Boolean
            Get
                Return CType(Me("UpgFrmChangeGridNamePad"),Boolean)
            End Get
            Set
                Me("UpgFrmChangeGridNamePad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmCommonSearchPad() As Boolean
            Get
                Return CType(Me("UpgFrmCommonSearchPad"),Boolean)
            End Get
            Set
                Me("UpgFrmCommonSearchPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmEditColumnNamePad() As Boolean
            Get
                Return CType(Me("UpgFrmEditColumnNamePad"),Boolean)
            End Get
            Set
                Me("UpgFrmEditColumnNamePad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmLabelDesignerPad() As Boolean
            Get
                Return CType(Me("UpgFrmLabelDesignerPad"),Boolean)
            End Get
            Set
                Me("UpgFrmLabelDesignerPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmLabelSummaryPad() As Boolean
            Get
                Return CType(Me("UpgFrmLabelSummaryPad"),Boolean)
            End Get
            Set
                Me("UpgFrmLabelSummaryPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmLocationPropertiesPad() As Boolean
            Get
                Return CType(Me("UpgFrmLocationPropertiesPad"),Boolean)
            End Get
            Set
                Me("UpgFrmLocationPropertiesPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmLocationRackEditingPad() As Boolean
            Get
                Return CType(Me("UpgFrmLocationRackEditingPad"),Boolean)
            End Get
            Set
                Me("UpgFrmLocationRackEditingPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmReportSubPad() As Boolean
            Get
                Return CType(Me("UpgFrmReportSubPad"),Boolean)
            End Get
            Set
                Me("UpgFrmReportSubPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmRetrieveAddInfoPad() As Boolean
            Get
                Return CType(Me("UpgFrmRetrieveAddInfoPad"),Boolean)
            End Get
            Set
                Me("UpgFrmRetrieveAddInfoPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmRptDesignPad() As Boolean
            Get
                Return CType(Me("UpgFrmRptDesignPad"),Boolean)
            End Get
            Set
                Me("UpgFrmRptDesignPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmSearchItemPad() As Boolean
            Get
                Return CType(Me("UpgFrmSearchItemPad"),Boolean)
            End Get
            Set
                Me("UpgFrmSearchItemPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmSearchLocationPad() As Boolean
            Get
                Return CType(Me("UpgFrmSearchLocationPad"),Boolean)
            End Get
            Set
                Me("UpgFrmSearchLocationPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgFrmSearchStockPad() As Boolean
            Get
                Return CType(Me("UpgFrmSearchStockPad"),Boolean)
            End Get
            Set
                Me("UpgFrmSearchStockPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgGeneralEditorPad() As Boolean
            Get
                Return CType(Me("UpgGeneralEditorPad"),Boolean)
            End Get
            Set
                Me("UpgGeneralEditorPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgINPad() As Boolean
            Get
                Return CType(Me("UpgINPad"),Boolean)
            End Get
            Set
                Me("UpgINPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgLocationPad() As Boolean
            Get
                Return CType(Me("UpgLocationPad"),Boolean)
            End Get
            Set
                Me("UpgLocationPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgLockPad() As Boolean
            Get
                Return CType(Me("UpgLockPad"),Boolean)
            End Get
            Set
                Me("UpgLockPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgOUTPad() As Boolean
            Get
                Return CType(Me("UpgOUTPad"),Boolean)
            End Get
            Set
                Me("UpgOUTPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgProductPad() As Boolean
            Get
                Return CType(Me("UpgProductPad"),Boolean)
            End Get
            Set
                Me("UpgProductPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgStorageAddInfoSetupScreenPad() As Boolean
            Get
                Return CType(Me("UpgStorageAddInfoSetupScreenPad"),Boolean)
            End Get
            Set
                Me("UpgStorageAddInfoSetupScreenPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgSupplierPad() As Boolean
            Get
                Return CType(Me("UpgSupplierPad"),Boolean)
            End Get
            Set
                Me("UpgSupplierPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgUnlockPad() As Boolean
            Get
                Return CType(Me("UpgUnlockPad"),Boolean)
            End Get
            Set
                Me("UpgUnlockPad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("en")>  _
        Public Property language() As String
            Get
                Return CType(Me("language"),String)
            End Get
            Set
                Me("language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SQL")>  _
        Public Property authentication_mode() As String
            Get
                Return CType(Me("authentication_mode"),String)
            End Get
            Set
                Me("authentication_mode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")>  _
        Public Property db_user_name() As String
            Get
                Return CType(Me("db_user_name"),String)
            End Get
            Set
                Me("db_user_name") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("#,##0")>  _
        Public Property curr_format() As String
            Get
                Return CType(Me("curr_format"),String)
            End Get
            Set
                Me("curr_format") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("admin")>  _
        Public Property default_user() As String
            Get
                Return CType(Me("default_user"),String)
            End Get
            Set
                Me("default_user") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property package_module() As String
            Get
                Return CType(Me("package_module"),String)
            End Get
            Set
                Me("package_module") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property latest_db_server() As String
            Get
                Return CType(Me("latest_db_server"),String)
            End Get
            Set
                Me("latest_db_server") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property db_user_passwd() As String
            Get
                Return CType(Me("db_user_passwd"),String)
            End Get
            Set
                Me("db_user_passwd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Date_Format() As String
            Get
                Return CType(Me("Date_Format"),String)
            End Get
            Set
                Me("Date_Format") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Date_Separator() As String
            Get
                Return CType(Me("Date_Separator"),String)
            End Get
            Set
                Me("Date_Separator") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property overbarprinter() As String
            Get
                Return CType(Me("overbarprinter"),String)
            End Get
            Set
                Me("overbarprinter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property last_company() As String
            Get
                Return CType(Me("last_company"),String)
            End Get
            Set
                Me("last_company") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Default_IN_OPE() As String
            Get
                Return CType(Me("Default_IN_OPE"),String)
            End Get
            Set
                Me("Default_IN_OPE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Default_OUT_OPE() As String
            Get
                Return CType(Me("Default_OUT_OPE"),String)
            End Get
            Set
                Me("Default_OUT_OPE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Default_SalesReturn_OPE() As String
            Get
                Return CType(Me("Default_SalesReturn_OPE"),String)
            End Get
            Set
                Me("Default_SalesReturn_OPE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property sampleFile() As String
            Get
                Return CType(Me("sampleFile"),String)
            End Get
            Set
                Me("sampleFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property c_downloadPath() As String
            Get
                Return CType(Me("c_downloadPath"),String)
            End Get
            Set
                Me("c_downloadPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property datafiledir() As String
            Get
                Return CType(Me("datafiledir"),String)
            End Get
            Set
                Me("datafiledir") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property default_pass() As String
            Get
                Return CType(Me("default_pass"),String)
            End Get
            Set
                Me("default_pass") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBConnectionString() As String
            Get
                Return CType(Me("DBConnectionString"),String)
            End Get
            Set
                Me("DBConnectionString") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegistryControl() As String
            Get
                Return CType(Me("RegistryControl"),String)
            End Get
            Set
                Me("RegistryControl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegGeneralRoot() As String
            Get
                Return CType(Me("RegGeneralRoot"),String)
            End Get
            Set
                Me("RegGeneralRoot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Common_ApplicationName() As String
            Get
                Return CType(Me("Common_ApplicationName"),String)
            End Get
            Set
                Me("Common_ApplicationName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Common_Major() As String
            Get
                Return CType(Me("Common_Major"),String)
            End Get
            Set
                Me("Common_Major") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Common_Minor() As String
            Get
                Return CType(Me("Common_Minor"),String)
            End Get
            Set
                Me("Common_Minor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property decimalallowed() As Integer
            Get
                Return CType(Me("decimalallowed"),Integer)
            End Get
            Set
                Me("decimalallowed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property CurrencyPlaces() As Integer
            Get
                Return CType(Me("CurrencyPlaces"),Integer)
            End Get
            Set
                Me("CurrencyPlaces") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property company_limit() As Integer
            Get
                Return CType(Me("company_limit"),Integer)
            End Get
            Set
                Me("company_limit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property prod_limit() As Integer
            Get
                Return CType(Me("prod_limit"),Integer)
            End Get
            Set
                Me("prod_limit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property txn_limit() As Integer
            Get
                Return CType(Me("txn_limit"),Integer)
            End Get
            Set
                Me("txn_limit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cust_limit() As Integer
            Get
                Return CType(Me("cust_limit"),Integer)
            End Get
            Set
                Me("cust_limit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property supp_limit() As Integer
            Get
                Return CType(Me("supp_limit"),Integer)
            End Get
            Set
                Me("supp_limit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property DatabaseTimeout() As Integer
            Get
                Return CType(Me("DatabaseTimeout"),Integer)
            End Get
            Set
                Me("DatabaseTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatabaseSetting() As DBsetting
            Get
                Return CType(Me("DatabaseSetting"),DBsetting)
            End Get
            Set
                Me("DatabaseSetting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:18731/eStockCardOnlineActivation/Activation.asmx")>  _
        Public ReadOnly Property eStockCard3_eStockCardOnlineActivation_Activation() As String
            Get
                Return CType(Me("eStockCard3_eStockCardOnlineActivation_Activation"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:18732/eStockCardMobileWebSrv/Service.asmx")>  _
        Public ReadOnly Property eStockCard3_eStockCardMobileWebSrv_Service() As String
            Get
                Return CType(Me("eStockCard3_eStockCardMobileWebSrv_Service"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sa")>  _
        Public ReadOnly Property v2_db_user_name() As String
            Get
                Return CType(Me("v2_db_user_name"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Password")>  _
        Public ReadOnly Property v2_db_user_passwd() As String
            Get
                Return CType(Me("v2_db_user_passwd"),String)
            End Get
        End Property

    End Class
End Namespace
