' Applies one padding value to the items of DevExpress layout controls, and separately makes their
' text alignment follow the parent's options. UpgradePad on a form checks the form's direct child
' controls and hands each LayoutControl to the LayoutControl overload. That overload pads the root
' items inside a BeginUpdate/EndUpdate pair and passes each root-level group to
' UpgradePadLayoutGroup. For each item, its size limits are saved before the padding is set and
' written back afterwards, and memo editors get their earlier control size back.
' ChangeToParentOption walks the same two levels, root items and the items of root groups, to set
' text alignment.
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Windows.Forms
Public Class clsUpgradePadding
    Public Shared Sub UpgradePad(ByRef LC As DevExpress.XtraEditors.XtraForm, ByRef value As Integer)
        Dim c As Object
        ' Only the form's direct children are examined, so a LayoutControl placed inside a panel
        ' or other container is not reached.
        For Each c In LC.Controls
            If TypeOf c Is DevExpress.XtraLayout.LayoutControl Then
                Dim temp As DevExpress.XtraLayout.LayoutControl = c

                UpgradePad(temp, value)
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControlGroup Then
                Dim temp As DevExpress.XtraLayout.LayoutControlGroup = c

                UpgradePadLayoutGroup(temp, value)
            End If
        Next
    End Sub
    Public Shared Sub UpgradePad(ByRef LC As DevExpress.XtraLayout.LayoutControl, ByRef value As Integer)
        ' Paired with EndUpdate after the loop so the layout is recalculated once for all item
        ' changes instead of after each property set.
        LC.BeginUpdate()
        Dim c As Object
        Dim MaxSize As Drawing.Size
        Dim MinSize As Drawing.Size
        Dim MaxControlSize As Drawing.Size
        Dim sizeConstraintType As DevExpress.XtraLayout.SizeConstraintsType

        ' Every radio button in the root items is forced to this height in pixels, both as its
        ' minimum and its current height.
        Dim heightRadio As Integer = 20
        For Each c In LC.Root.Items
            If TypeOf c Is LayoutControlItem Then


                sizeConstraintType = CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType
                CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                ' The item's size limits are captured before its constraints and padding change,
                ' and written back after the padding is applied so they come out as they were.
                MaxSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize
                MinSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize
                If Not CType(c, LayoutControlItem).Control Is Nothing Then
                    If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.MemoEdit Then
                        ' The memo editor's control size is remembered here and put back at the
                        ' end of this item's steps, so the padding change does not leave it
                        ' resized.
                        MaxControlSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).Control.Size
                    ElseIf TypeOf CType(c, LayoutControlItem).Control Is RadioButton Then
                        CType(c, LayoutControlItem).Control.MinimumSize = New System.Drawing.Size(0, heightRadio)
                        CType(c, LayoutControlItem).Control.Height = heightRadio
                    End If
                End If
                ' An item with no control matches neither type test and so falls to the Default
                ' branch.
                If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.LabelControl Or TypeOf CType(c, LayoutControlItem).Control Is Label Then
                    CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                Else
                    CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Default
                End If
                ' Before padding, the maximum is set to a zero width and the item's current
                ' minimum height. The saved limits replace it two lines later.
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize = New System.Drawing.Size(0, CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize.Height)
                ' The single-argument Padding puts the same value on all four sides, so a value of
                ' 4 gives 4 on the left, right, top and bottom.
                CType(c, DevExpress.XtraLayout.LayoutControlItem).Padding = New DevExpress.XtraLayout.Utils.Padding(value)
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize = MaxSize
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize = MinSize
                If Not CType(c, LayoutControlItem).Control Is Nothing Then
                    If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.MemoEdit Then
                        ' Custom constraints are set again so the restored memo size is kept
                        ' rather than resized by default constraints.
                        CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                        CType(c, LayoutControlItem).Control.Size = MaxControlSize
                    End If
                End If
            ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControlGroup Then
                ' Groups at the root are delegated, and that method handles only the group's own
                ' items.
                UpgradePadLayoutGroup(CType(c, DevExpress.XtraLayout.LayoutControlGroup), value)
            End If
        Next
        LC.EndUpdate()
        c = Nothing
    End Sub
    ''' <summary>
    ''' Runs the same per-item steps as the LayoutControl overload, with no BeginUpdate/EndUpdate of
    ''' its own. Only LayoutControlItems are handled, so groups nested inside this group keep their
    ''' padding.
    ''' </summary>
    Public Shared Sub UpgradePadLayoutGroup(ByRef LG As DevExpress.XtraLayout.LayoutControlGroup, ByRef value As Integer)
        Dim c As Object
        Dim MaxSize As Drawing.Size
        Dim MinSize As Drawing.Size
        Dim MaxControlSize As Drawing.Size
        Dim ControlMaxSize As Drawing.Size
        Dim ControlMinSize As Drawing.Size
        Dim sizeConstraintType As DevExpress.XtraLayout.SizeConstraintsType
        Dim heightRadio As Integer = 20
        For Each c In LG.Items

            If TypeOf c Is LayoutControlItem Then
                sizeConstraintType = CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType
                CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                MaxSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize
                MinSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize
                If Not CType(c, LayoutControlItem).Control Is Nothing Then
                    If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.MemoEdit Then
                        MaxControlSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).Control.Size
                    ElseIf TypeOf CType(c, LayoutControlItem).Control Is RadioButton Then
                        ' Radio buttons inside groups get the same fixed height as those at the
                        ' root.
                        CType(c, LayoutControlItem).Control.MinimumSize = New System.Drawing.Size(0, heightRadio)
                        CType(c, LayoutControlItem).Control.Height = heightRadio
                        ControlMaxSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).ControlMaxSize
                        ControlMinSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).ControlMinSize
                        MaxControlSize = CType(c, DevExpress.XtraLayout.LayoutControlItem).Control.Size
                    End If
                End If

                If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.LabelControl Or TypeOf CType(c, LayoutControlItem).Control Is Label Then
                    CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                Else
                    CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Default
                End If
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize = New System.Drawing.Size(0, CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize.Height)
                CType(c, DevExpress.XtraLayout.LayoutControlItem).Padding = New DevExpress.XtraLayout.Utils.Padding(value)
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MaxSize = MaxSize
                CType(c, DevExpress.XtraLayout.LayoutControlItem).MinSize = MinSize
                If Not CType(c, LayoutControlItem).Control Is Nothing Then
                    If TypeOf CType(c, LayoutControlItem).Control Is DevExpress.XtraEditors.MemoEdit Then
                        CType(c, DevExpress.XtraLayout.LayoutControlItem).SizeConstraintsType = SizeConstraintsType.Custom
                        CType(c, LayoutControlItem).Control.Size = MaxControlSize
                    End If
                End If
            End If

        Next
        c = Nothing
    End Sub
    ''' <summary>
    ''' Handles every LayoutControl found directly in the given collection. Root items switch to the
    ''' parent's text alignment, and root-level groups are passed on for their own items.
    ''' </summary>
    Public Shared Sub ChangeToParentOption(ByRef frm As Control.ControlCollection)
        Dim c As Object
        Dim LC As DevExpress.XtraLayout.LayoutControl
        For Each obj As Object In frm
            If TypeOf obj Is DevExpress.XtraLayout.LayoutControl Then
                LC = TryCast(obj, DevExpress.XtraLayout.LayoutControl)
                For Each c In LC.Root.Items
                    If TypeOf c Is DevExpress.XtraLayout.LayoutControlItem Then
                        ' With UseParentOptions, the item's label alignment comes from its parent
                        ' group rather than its own setting.
                        TryCast(c, DevExpress.XtraLayout.LayoutControlItem).TextAlignMode = TextAlignModeItem.UseParentOptions
                    ElseIf TypeOf c Is DevExpress.XtraLayout.LayoutControlGroup Then
                        ChangeLGTextToParentOption(CType(c, DevExpress.XtraLayout.LayoutControlGroup))
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only the group's direct LayoutControlItems are changed, so items inside deeper nested groups
    ''' keep their own alignment mode.
    ''' </summary>
    Public Shared Sub ChangeLGTextToParentOption(ByRef LG As DevExpress.XtraLayout.LayoutControlGroup)
        Dim c As Object
        For Each c In LG.Items
            If TypeOf c Is DevExpress.XtraLayout.LayoutControlItem Then
                TryCast(c, DevExpress.XtraLayout.LayoutControlItem).TextAlignMode = TextAlignModeItem.UseParentOptions
            End If
        Next

    End Sub
End Class
