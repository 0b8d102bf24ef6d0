' Shared helpers that theme DevExpress forms and user controls, rescale control geometry for
' screen DPI, and test whether a DataSet's first table has rows. ApplyDefaultSkin sets the shared
' ButtonFontsize from the form's Name and attaches an Activated handler that resets that size on
' each activation. It then passes every top-level control to ApplyDefaultSkinOnControl. That
' method picks one branch per control type and sets its skin or colors; for container types it
' calls ApplyDefaultSkinForEachControl, which feeds each child back in, so the whole control tree
' is walked recursively. Buttons read ButtonFontsize at the moment they are themed, so the size
' must be set before the walk starts.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Common

    '#Region "Fields"
    Public Shared g_clrInFocus As Color = Color.Bisque
    ''' <summary>
    ''' Back color given to plain TextEdits during theming.
    ''' </summary>
    Public Shared g_clrTextOutFocus As Color = System.Drawing.SystemColors.Window
    ''' <summary>
    ''' Every LookAndFeel assignment in this file uses this skin. The WH, Full and SALE names copy
    ''' its value once, when the class is initialized, so reassigning it later leaves them
    ''' unchanged.
    ''' </summary>
    Public Shared g_strSkinName As String = "DevExpress Dark Style" 'FORM OTHER部分都用的這色，唯獨模組選單按鈕颜色不同
    Public Shared g_strSkinNameWH As String = g_strSkinName 'WH 大部分都同FORM的. 唯獨一小部分不同
    Public Shared g_strSkinNameFull As String = g_strSkinName 'FORM PURCH,CYCLECOUNT 專用
    Public Shared g_strSkinNameSALE As String = g_strSkinName
    Public Shared g_clrCtrlTextOutFocus As Color = System.Drawing.SystemColors.Control
    ''' <summary>
    ''' Used for forms whose Name appears in the lists in ApplyDefaultSkin or XtraForm_Activated;
    ''' all other forms get g_NormalButtonSize.
    ''' </summary>
    Public Shared g_OperationButtonSize As Single = 10.75 '改成9後，<全部>的text太長，金額位置會變動
    Public Shared g_NormalButtonSize As Single = 8.25
    ''' <summary>
    ''' Shared, mutable point size that ApplyDefaultSkinOnControl reads when it builds each
    ''' SimpleButton font. Whichever form was last themed or activated decides its value, and it
    ''' only affects buttons themed after it was set.
    ''' </summary>
    Public Shared ButtonFontsize As Single = 8.25
    Public Shared g_SaleFontColor As Color = Color.Purple
    Public Shared g_WarehouseFontColor As Color = Color.FromArgb(85, 196, 80)
    ''' <summary>
    ''' Also used as the back color for RichTextBox controls.
    ''' </summary>
    Public Shared g_TreeViewBackColor As Color = Color.Honeydew
    ''' <summary>
    ''' Despite the name, ApplyDefaultSkinOnControl uses this as the BackColor of plain Panels, and
    ''' ApplyModuleRelatedFontColor uses it for label text and backgrounds.
    ''' </summary>
    Public Shared g_ModuleSelectedFont As Color = Color.CornflowerBlue
    '#End Region

    Private Shared Sub XtraForm_Activated(ByVal c As Object, ByVal e As EventArgs)

        ' Runs on every activation of a form themed by ApplyDefaultSkin and picks the size from a
        ' different name list than ApplyDefaultSkin does. For example, a form named frmSALE gets
        ' 10.75 when themed but 8.25 once activated. The sender must be an XtraForm, or the cast
        ' throws InvalidCastException.
        If CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmGROSSMARGIN" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmG5" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmsec_logview" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmcm_salesman" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmbi_report_workday" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frma1discount" Or CType(c, DevExpress.XtraEditors.XtraForm).Name = "frmdiscount_existing" Then
            ButtonFontsize = g_OperationButtonSize
        Else
            ButtonFontsize = g_NormalButtonSize
        End If

    End Sub
   
    ''' <summary>
    ''' Only the first table is checked, so a DataSet whose first table is empty returns False even
    ''' if later tables hold rows; Nothing or a DataSet with no tables also returns False.
    ''' </summary>
    Public Shared Function IsDataSetHasRows(ByRef ds As DataSet) As Boolean

        ' The function value starts as False, so each Exit Function below returns False without an
        ' explicit Return.
        IsDataSetHasRows = False

        If ds Is Nothing Then Exit Function
        If ds.Tables.Count <= 0 Then Exit Function
        If ds.Tables(0).Rows.Count <= 0 Then Exit Function

        Return True


    End Function

    'PreventDPIResize + PreventDPIRelocate
    Public Shared Sub PreventDPIResizeLocate(ByVal c As System.Windows.Forms.Control, ByVal g As Graphics, Optional ByVal adjustsize As Boolean = False)
        ' Divides by the DPI ratio to undo system scaling. At 144 DPI the factor is 96/144 ≈
        ' 0.667, so a Location of (300, 150) becomes (200, 100); size changes only when adjustsize
        ' is True, and at 96 DPI nothing moves.
        If adjustsize Then c.Size = New Size(CInt(c.Width * (96 / g.DpiX)), CInt(c.Height * (96 / g.DpiY)))
        c.Location = New Point(CInt(c.Location.X * (96 / g.DpiX)), CInt(c.Location.Y * (96 / g.DpiY)))
    End Sub

    Public Shared Sub PreventDPIRelocate(ByVal c As System.Windows.Forms.Control, ByVal g As Graphics)
        ' Multiplies before dividing, in Double arithmetic, so the result matches
        ' PreventDPIResizeLocate. CInt rounds to nearest, with halves going to the even integer.
        c.Location = New Point(CInt(c.Location.X * 96 / g.DpiX), CInt(c.Location.Y * 96 / g.DpiY))
    End Sub

    Public Shared Sub PreventDPIResize(ByVal c As System.Windows.Forms.Control, ByVal g As Graphics)
        ' At 120 DPI a 150 by 75 control becomes 120 by 60; its location is left as is.
        c.Size = New Size(CInt(c.Width * 96 / g.DpiX), CInt(c.Height * 96 / g.DpiY))
    End Sub
    Public Shared Sub DoGridStandard(ByRef gv As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim c As DevExpress.XtraGrid.Columns.GridColumn
        ' Only header captions wrap; cell text settings are untouched, and gv is never reassigned
        ' despite being ByRef.
        For Each c In gv.Columns
            c.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next
    End Sub

    Public Shared Sub ApplyDefaultSkin(ByRef frm As DevExpress.XtraEditors.XtraForm)
        ' Sets the form's own skin and turns off the global default so that the named skin
        ' actually applies.
        frm.LookAndFeel.SkinName = Common.g_strSkinName
        frm.LookAndFeel.UseDefaultLookAndFeel = False

        ' This size must be decided before the control loop below, because buttons read
        ' ButtonFontsize as they are themed.
        If frm.Name = "frmSALE" Or frm.Name = "frmG5CM100" Or frm.Name = "frmG5_ANALYST" Or frm.Name = "frmG5_AR" Or frm.Name = "frmG5_IV" Or frm.Name = "frmG5_POS_TRAN" Or frm.Name = "frmG5_POS_Comm" Then
            ButtonFontsize = g_OperationButtonSize
        Else
            ButtonFontsize = g_NormalButtonSize
        End If
        ' Each call adds one more handler. Theming the same form twice makes XtraForm_Activated run
        ' twice per activation, which only reassigns the same size.
        AddHandler frm.Activated, AddressOf XtraForm_Activated

        Dim c As Control
        ' Only direct children are passed here; nested controls are reached through the recursion
        ' inside ApplyDefaultSkinOnControl.
        For Each c In frm.Controls
            ApplyDefaultSkinOnControl(CObj(c))
            c = Nothing
        Next

    End Sub

    Public Shared Sub ApplyDefaultSkinOnControl(ByRef obj As Object)

        Dim c As Object
        c = obj
        ' The ElseIf chain stops at the first matching type, so order matters: a subclass placed
        ' after its base type would be handled by the base branch instead.
        If TypeOf c Is DevExpress.XtraEditors.SimpleButton Then
            CType(c, DevExpress.XtraEditors.SimpleButton).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraEditors.SimpleButton).LookAndFeel.UseDefaultLookAndFeel = False
            ' A new Tahoma font at the current ButtonFontsize is created on each call, and the
            ' text color is a fixed RGB value rather than one of the shared color fields.
            CType(c, DevExpress.XtraEditors.SimpleButton).Appearance.Font = New System.Drawing.Font("Tahoma", ButtonFontsize, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            CType(c, DevExpress.XtraEditors.SimpleButton).Appearance.ForeColor = Color.FromArgb(16, 37, 127)
        ElseIf TypeOf c Is DevExpress.XtraEditors.RadioGroup Then
            CType(c, DevExpress.XtraEditors.RadioGroup).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraEditors.RadioGroup).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.TextEdit AndAlso Not TypeOf c Is DevExpress.XtraEditors.ButtonEdit AndAlso Not TypeOf c Is DevExpress.XtraEditors.HyperLinkEdit Then
            ' ButtonEdit and HyperLinkEdit are excluded here so they reach their own skin branches
            ' below; plain TextEdits get only a back color and no skin.
            CType(c, TextEdit).BackColor = g_clrTextOutFocus

        ElseIf TypeOf c Is DevExpress.XtraEditors.LookUpEdit Then
            ' LookUpEdit is tested before ButtonEdit, so it takes this branch instead of the
            ' generic ButtonEdit one.
            CType(c, LookUpEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, LookUpEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.DateEdit Then
            CType(c, DateEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DateEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.HyperLinkEdit Then
            CType(c, HyperLinkEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, HyperLinkEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.CheckEdit Then
            CType(c, CheckEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, CheckEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.ProgressBarControl Then
            CType(c, ProgressBarControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, ProgressBarControl).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.ButtonEdit Then
            CType(c, ButtonEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, ButtonEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.SpinEdit Then
            CType(c, SpinEdit).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, SpinEdit).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraEditors.SplitterControl Then
            CType(c, SplitterControl).LookAndFeel.SkinName = g_strSkinName
            CType(c, SplitterControl).LookAndFeel.UseDefaultLookAndFeel = False

            ' Containers recurse: their children go back through this method, so each nested level
            ' is themed the same way.
            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraEditors.SplitContainerControl Then
            CType(c, SplitContainerControl).LookAndFeel.SkinName = g_strSkinName
            CType(c, SplitContainerControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraEditors.SplitGroupPanel Then
            CType(c, SplitGroupPanel).LookAndFeel.SkinName = g_strSkinName
            CType(c, SplitGroupPanel).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is RichTextBox Then
            CType(c, RichTextBox).BackColor = g_TreeViewBackColor

        ElseIf TypeOf c Is TreeView Then
            CType(c, TreeView).BackColor = g_TreeViewBackColor

        ElseIf TypeOf c Is DevExpress.XtraEditors.XtraScrollableControl Then
            CType(c, XtraScrollableControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, XtraScrollableControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraGrid.GridControl Then
            CType(c, DevExpress.XtraGrid.GridControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraGrid.GridControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraEditors.CheckedListBoxControl Then
            CType(c, DevExpress.XtraEditors.CheckedListBoxControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraEditors.CheckedListBoxControl).LookAndFeel.UseDefaultLookAndFeel = False

        ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabControl Then
            CType(c, DevExpress.XtraTab.XtraTabControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraTab.XtraTabControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraNavBar.NavBarGroupControlContainer _
            Or TypeOf c Is DevExpress.XtraNavBar.NavBarGroupControlContainerWrapper Then

            ' These NavBar containers get no skin of their own; they are only walked so that the
            ' controls inside them are themed.
            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraEditors.GroupControl Then
            CType(c, DevExpress.XtraEditors.GroupControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraEditors.GroupControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraTab.XtraTabPage Then

            ' Tab pages are likewise only walked; their skin comes from the XtraTabControl branch
            ' above.
            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
            ' Besides the skin, this branch fixes layout settings: the property grid is shown in
            ' the customization form and skin indents are turned off.
            CType(c, DevExpress.XtraLayout.LayoutControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraLayout.LayoutControl).LookAndFeel.UseDefaultLookAndFeel = False
            CType(c, DevExpress.XtraLayout.LayoutControl).LayoutVersion = "18.1.2.0"
            CType(c, DevExpress.XtraLayout.LayoutControl).OptionsCustomizationForm.ShowPropertyGrid = True
            CType(c, DevExpress.XtraLayout.LayoutControl).OptionsView.UseSkinIndents = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControlGroup Then

            ' Sets a padding of 5 on every side before walking the children.
            CType(c, DevExpress.XtraLayout.LayoutControlGroup).Padding = New DevExpress.XtraLayout.Utils.Padding(5)

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControlItem Then

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraBars.Docking.DockPanel _
        Or TypeOf c Is DevExpress.XtraBars.Docking.ControlContainer Then

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraEditors.PanelControl Then
            ' PanelControl is tested before the plain WinForms Panel branch, so DevExpress panels
            ' get a skin while plain Panels get a back color.
            CType(c, DevExpress.XtraEditors.PanelControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraEditors.PanelControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is Panel Then
            ' Plain Panels are colored with g_ModuleSelectedFont and then walked like other
            ' containers.
            CType(c, Panel).BackColor = g_ModuleSelectedFont
            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        ElseIf TypeOf c Is DevExpress.XtraNavBar.NavBarControl Then
            CType(c, DevExpress.XtraNavBar.NavBarControl).LookAndFeel.SkinName = Common.g_strSkinName
            CType(c, DevExpress.XtraNavBar.NavBarControl).LookAndFeel.UseDefaultLookAndFeel = False

            Dim cx As Object
            cx = c
            ApplyDefaultSkinForEachControl(cx)

        End If
    End Sub
    Public Shared Sub ApplyDefaultSkinForEachControl(ByRef obj As Object)
        Dim c As Control = Nothing
        ' obj must be a Control, or CType throws InvalidCastException; recursion depth equals the
        ' nesting depth of the control tree.
        For Each c In CType(obj, Control).Controls
            ApplyDefaultSkinOnControl(CObj(c))
            c = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Acts only on a LabelControl and ignores any other object. NoFontColorChange True skips the
    ''' text color and ChangedBack True fills the background, so calling with (label, True, True)
    ''' changes only the background.
    ''' </summary>
    Public Shared Sub ApplyModuleRelatedFontColor(ByVal ctrl As Object, Optional ByVal ChangedBack As Boolean = False, Optional ByVal NoFontColorChange As Boolean = False)

        If TypeOf ctrl Is DevExpress.XtraEditors.LabelControl Then
            If NoFontColorChange = False Then CType(ctrl, LabelControl).ForeColor = Common.g_ModuleSelectedFont

            If ChangedBack = True Then
                ' BackColor and BackColor2 are set to the same color so any gradient renders as
                ' one flat fill.
                CType(ctrl, LabelControl).Appearance.BackColor = g_ModuleSelectedFont
                CType(ctrl, LabelControl).Appearance.BackColor2 = g_ModuleSelectedFont
                CType(ctrl, LabelControl).BackColor = g_ModuleSelectedFont
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the form overload, this neither sets ButtonFontsize nor hooks Activated, so its
    ''' buttons use whatever size the last themed or activated form left.
    ''' </summary>
    Public Shared Sub ApplyDefaultSkin(ByVal UserControlContainer As DevExpress.XtraEditors.XtraUserControl)
        UserControlContainer.LookAndFeel.SkinName = Common.g_strSkinName
        UserControlContainer.LookAndFeel.UseDefaultLookAndFeel = False
        Dim c As Control

        For Each c In UserControlContainer.Controls
            Dim cx As Object
            cx = c
            ApplyDefaultSkinOnControl(cx)
            c = Nothing
        Next
    End Sub

End Class
