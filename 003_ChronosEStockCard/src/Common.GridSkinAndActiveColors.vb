' Styles DevExpress grid views with one fixed look and wires focus highlighting into forms.
' ApplyDefaultSkinGridView sets paint style, row colours, sizes and a layout version on one view,
' and can also apply the shared skin name to its grid control. setActiveBackColor walks a form's
' direct children: editors get Enter/Leave handlers (Control_GotFocus/Control_LostFocus),
' recognised containers go to the matching setActiveBackColor* routine, and those routines recurse
' the same way. A second pass at each level gives SimpleButtons GotFocus/LostFocus/EnabledChanged
' handlers. Nothing here removes handlers, so walking the same form twice attaches every handler
' twice.
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports System.Net.Dns
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraEditors.Repository
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Controls
Imports System.Data.DataRowExtensions
Imports System.Net.Mail


Partial Public Class Common

#Region " Form Properties "

#End Region

    Public Shared Sub ApplyDefaultSkinGridView(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal Grid As DevExpress.XtraGrid.GridControl = Nothing, Optional ByVal CloseIndicatorRow As Boolean = False, Optional ByVal SmallFontForRow As Boolean = False)
        ' Even and odd rows both get white, so the view shows no alternating row banding even if
        ' odd/even row styling is enabled elsewhere.
        View.PaintStyleName = "Office2003"
        View.Appearance.EvenRow.BackColor = Color.White
        View.Appearance.OddRow.BackColor = Color.White
        ' The version joins three settings with dots, for example name "App", major "1", minor "2"
        ' gives "App.1.2", so it changes whenever any one of those settings changes.
        View.OptionsLayout.LayoutVersion = My.Settings.Common_ApplicationName & "." & My.Settings.Common_Major & "." & My.Settings.Common_Minor
        View.ColumnPanelRowHeight = 32
        View.RowHeight = 25
        ' Only these module names are matched; for any other package_module value the empty-area
        ' colours keep whatever the view already had.
        Select Case My.Settings.package_module
            Case "eSales-Outright", "eSales-Consignment", "eSales"
                View.Appearance.Empty.BackColor = Color.White
                View.Appearance.Empty.BackColor2 = Color.White
            Case "eService", "eStockCard"
                View.Appearance.Empty.BackColor = Color.WhiteSmoke
                View.Appearance.Empty.BackColor2 = Color.WhiteSmoke
        End Select
        ' Selected, focused and hide-selection rows all get the same pale yellow with black text,
        ' so the current row looks the same whether or not the grid has focus.
        View.Appearance.SelectedRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.SelectedRow.ForeColor = Color.Black
        View.Appearance.FocusedRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.FocusedRow.ForeColor = Color.Black
        View.Appearance.HideSelectionRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.HideSelectionRow.ForeColor = Color.Black
        ' This only ever turns the indicator off; passing False leaves the view's current setting
        ' alone.
        If CloseIndicatorRow Then View.OptionsView.ShowIndicator = False
        If SmallFontForRow Then
            ' The new font keeps the row font's family and style and changes only its size to 8.25
            ' points.
            Dim ReportFont As Font = New Font(View.Appearance.Row.Font.FontFamily, 8.25F, View.Appearance.Row.Font.Style)
            View.Appearance.Row.Font = ReportFont
        End If
        ' Grid is optional, so a view can be styled without touching its control's skin.
        ' UseDefaultLookAndFeel must be False or the application-wide default skin would override
        ' g_strSkinName.
        If Not Grid Is Nothing Then
            Grid.LookAndFeel.SkinName = g_strSkinName
            Grid.LookAndFeel.UseDefaultLookAndFeel = False
            Grid.LookAndFeel.UseWindowsXPTheme = False
        End If
    End Sub

#Region " Default Active BackColor Current Control "

    ''' <summary>
    ''' Entry point for a whole form; only direct children are read here, and deeper levels are
    ''' reached through the container routines below. Types are tested in order and the first match
    ''' wins, so a control matched as an editor is never walked as a container.
    ''' </summary>
    Public Shared Sub setActiveBackColor(ByRef Container As DevExpress.XtraEditors.XtraForm)
        For Each c As Control In Container.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                ' A tab page sitting directly on the form is handled the same way as one inside a
                ' tab control.
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabControl Then
                ' A tab control's children are its pages, so this routes each page on to
                ' setActiveBackColorTab.
                setActiveBackColorTabControl(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.ControlContainer Then
                setActiveBackColorDockControl(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        ' Buttons are wired in a separate pass over the same children; a nested button is wired by
        ' the second pass of the routine that walks its own container.
        For Each c As Control In Container.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a tab page. Unlike the other routines it wires CheckEdit, but
    ''' System.Windows.Forms.TextBox is not in its list. It does not walk Panel, ControlContainer or
    ''' XtraTabControl children, so editors inside those on a tab page get no handlers.
    ''' </summary>
    Public Shared Sub setActiveBackColorTab(ByRef TabPageContainer As DevExpress.XtraTab.XtraTabPage)
        For Each c As Control In TabPageContainer.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is CheckEdit Or TypeOf c Is DateEdit Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            End If
        Next
        For Each c As Control In TabPageContainer.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a panel with the form's type list minus XtraTabControl. Recursing into Panel handles
    ''' panels nested to any depth.
    ''' </summary>
    Public Shared Sub setActiveBackColorPanel(ByRef PanelContainer As Panel)
        For Each c As Control In PanelContainer.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.ControlContainer Then
                setActiveBackColorDockControl(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        For Each c As Control In PanelContainer.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a dock panel. Its hosted controls normally sit inside a ControlContainer, which is why
    ''' that branch matters here.
    ''' </summary>
    Public Shared Sub setActiveBackColorDock(ByRef DockPanelContainer As DevExpress.XtraBars.Docking.DockPanel)
        For Each c As Control In DockPanelContainer.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.ControlContainer Then
                ' Hands the dock panel's inner container to setActiveBackColorDockControl, which
                ' recognises the same types as this routine.
                setActiveBackColorDockControl(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        For Each c As Control In DockPanelContainer.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a dock panel's ControlContainer with the same type list as setActiveBackColorDock,
    ''' including nested dock panels and containers.
    ''' </summary>
    Public Shared Sub setActiveBackColorDockControl(ByRef Container As DevExpress.XtraBars.Docking.ControlContainer)
        For Each c As Control In Container.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.ControlContainer Then
                setActiveBackColorDockControl(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        For Each c As Control In Container.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a tab control. Nested tab controls and panels are followed, but DockPanel and
    ''' ControlContainer children are not.
    ''' </summary>
    Public Shared Sub setActiveBackColorTabControl(ByRef TabControl As DevExpress.XtraTab.XtraTabControl)
        For Each c As Control In TabControl.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabControl Then
                ' A tab control nested in another tab control recurses here, so pages at every
                ' depth reach setActiveBackColorTab.
                setActiveBackColorTabControl(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        For Each c As Control In TabControl.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a layout control. Controls placed in its layout items are its direct children, so one
    ''' pass reaches them however the layout groups are arranged. ControlContainer and
    ''' XtraTabControl children are not followed.
    ''' </summary>
    Public Shared Sub setActiveBackColorLayout(ByRef Container As DevExpress.XtraLayout.LayoutControl)
        For Each c As Control In Container.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                ' A layout control nested inside another is walked by recursion, with the same
                ' rules at each level.
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel Then
                setActiveBackColorDock(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        For Each c As Control In Container.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks a group control. It follows nested group controls, layout controls, tab pages and
    ''' panels, but not DockPanel, ControlContainer or XtraTabControl children.
    ''' </summary>
    Public Shared Sub setActiveBackColorGroupControl(ByRef Container As DevExpress.XtraEditors.GroupControl)
        For Each c As Control In Container.Controls
            If TypeOf c Is TextEdit Or TypeOf c Is LookUpEdit Or TypeOf c Is MemoEdit Or TypeOf c Is DateEdit Or TypeOf c Is ComboBoxEdit Or TypeOf c Is System.Windows.Forms.TextBox Or TypeOf c Is SpinEdit Then
                AddHandler c.Enter, AddressOf Control_GotFocus
                AddHandler c.Leave, AddressOf Control_LostFocus
            ElseIf TypeOf c Is GroupControl Then
                ' Group controls nested to any depth are reached by this recursion; it ends
                ' because each call only reads a finite list of child controls.
                setActiveBackColorGroupControl(c)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                setActiveBackColorLayout(c)
            ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then
                setActiveBackColorTab(c)
            ElseIf TypeOf c Is Panel Then
                setActiveBackColorPanel(c)
            End If
        Next
        ' Buttons directly inside the group get the same three handlers as buttons on the form.
        For Each c As Control In Container.Controls
            If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
                AddHandler c.GotFocus, AddressOf ButtonGotFocus
                AddHandler c.LostFocus, AddressOf ButtonLostFocus
                AddHandler c.EnabledChanged, AddressOf ButtonEnabledChanged
            End If
        Next
    End Sub

#End Region

End Class
