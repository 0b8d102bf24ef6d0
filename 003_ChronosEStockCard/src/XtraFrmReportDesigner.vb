' Hosts a DevExpress end-user report designer: a design panel, docked tool box, report explorer,
' field list and property grid, plus toolbars carrying designer commands, font and zoom editors
' and a status item. The load routine points both the look-and-feel component and the
' bar-and-docking controller at the skin name held in Common. It then hands the form to
' Common.ApplyDefaultSkin.
Partial Class XtraFrmReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Designer command buttons and submenus; the designer framework binds each CommandBarItem to a
    ''' report-design command.
    ''' </summary>
    Friend WithEvents CommandBarItem25 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents CommandBarItem26 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents BarSubItem13 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents CommandBarItem27 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents CommandBarItem28 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents BarSubItem14 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents CommandBarItem29 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents CommandBarItem30 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    ''' <summary>
    ''' Design bars are the toolbars, menu bar and status bar the designer's items are placed on.
    ''' </summary>
    Friend WithEvents DesignBar3 As DevExpress.XtraReports.UserDesigner.DesignBar
    Friend WithEvents DesignBar4 As DevExpress.XtraReports.UserDesigner.DesignBar
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' Editor shown inside BarEditItem1; it keeps recently chosen entries at the top of its
    ''' drop-down.
    ''' </summary>
    Friend WithEvents RecentlyUsedItemsComboBox1 As DevExpress.XtraReports.UserDesigner.RecentlyUsedItemsComboBox
    Friend WithEvents BarEditItem2 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents DesignRepositoryItemComboBox1 As DevExpress.XtraReports.UserDesigner.DesignRepositoryItemComboBox
    Friend WithEvents DesignBar5 As DevExpress.XtraReports.UserDesigner.DesignBar
    Friend WithEvents DesignBar6 As DevExpress.XtraReports.UserDesigner.DesignBar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents DesignBar10 As DevExpress.XtraReports.UserDesigner.DesignBar
    Friend WithEvents CommandBarItem44 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    ''' <summary>
    ''' Zoom editor for the design surface, backed by DesignRepositoryItemComboBox2.
    ''' </summary>
    Friend WithEvents XrZoomBarEditItem1 As DevExpress.XtraReports.UserDesigner.XRZoomBarEditItem
    Friend WithEvents DesignRepositoryItemComboBox2 As DevExpress.XtraReports.UserDesigner.DesignRepositoryItemComboBox
    Friend WithEvents CommandBarItem45 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    ''' <summary>
    ''' These four dock controls are the edges where bars can be docked around the form.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' Dock manager owning the designer's tool windows; it ties them to XrDesignPanel1, the surface
    ''' where the report is edited.
    ''' </summary>
    Friend WithEvents XrDesignDockManager1 As DevExpress.XtraReports.UserDesigner.XRDesignDockManager
    Friend WithEvents XrDesignPanel1 As DevExpress.XtraReports.UserDesigner.XRDesignPanel

    ''' <summary>
    ''' Each designer dock panel holds its content in a matching DesignControlContainer;
    ''' panelContainer2 groups panels into one docked area.
    ''' </summary>
    Friend WithEvents ToolBoxDockPanel1 As DevExpress.XtraReports.UserDesigner.ToolBoxDockPanel
    Friend WithEvents ToolBoxDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents panelContainer2 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ReportExplorerDockPanel1 As DevExpress.XtraReports.UserDesigner.ReportExplorerDockPanel
    Friend WithEvents ReportExplorerDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents FieldListDockPanel1 As DevExpress.XtraReports.UserDesigner.FieldListDockPanel
    Friend WithEvents FieldListDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    Friend WithEvents PropertyGridDockPanel1 As DevExpress.XtraReports.UserDesigner.PropertyGridDockPanel
    Friend WithEvents PropertyGridDockPanel1_Container As DevExpress.XtraReports.UserDesigner.DesignControlContainer
    ''' <summary>
    ''' Holds panels collapsed to tabs on the left edge when auto-hide is on.
    ''' </summary>
    Friend WithEvents hideContainerLeft As DevExpress.XtraBars.Docking.AutoHideContainer
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents DefaultBarAndDockingController1 As DevExpress.XtraBars.DefaultBarAndDockingController
#End Region

    Private Sub XtraFrmReportDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Skin is assigned before UseDefaultLookAndFeel is cleared, so the component switches
        ' straight to the skin from Common.
        DefaultLookAndFeel1.LookAndFeel.SkinName = Common.g_strSkinName
        DefaultLookAndFeel1.LookAndFeel.UseDefaultLookAndFeel = False
        ' Bars and dock panels take their look and feel from this controller, so they need the
        ' same skin set separately to match the rest of the form.
        DefaultBarAndDockingController1.Controller.LookAndFeel.SkinName = Common.g_strSkinName
        DefaultBarAndDockingController1.Controller.LookAndFeel.UseDefaultLookAndFeel = False
        ' Runs only after both components are configured.
        Common.ApplyDefaultSkin(Me)
    End Sub
End Class
