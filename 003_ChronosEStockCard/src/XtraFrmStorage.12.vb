Imports Cpm.Messages
Imports System.Drawing.Imaging
Imports System.Resources
Imports System.Data.SqlClient
Imports Chronos.Cls

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only layouts saved under an older version than the current one get the floor-map item added.
    ''' </summary>
    Private Sub LayoutControlINCustom_LayoutUpgrade(sender As System.Object, e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles LayoutControlINCustom.LayoutUpgrade
        '-- Въвеждане на нови Layout елеменети: Карта на обект по етажи
        If e.PreviousVersion.ToString() < _
            (LayoutVersionInfo.Current.Major & "-" & _
             LayoutVersionInfo.Current.Minor & "-" & _
             LayoutVersionInfo.Current.Build) Then
            ' Only a hidden item is moved, so a layout that already shows it keeps its placement.
            If LayoutControlItemNewLocationMap.IsHidden Then
                ' The item is put in the floor-map group before being shown, so it appears there.
                LayoutControlItemNewLocationMap.Parent = LayoutControlGroupFloorMap
                LayoutControlItemNewLocationMap.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
        End If
    End Sub

    Private Sub cmdAddItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItems.Click
        FormModifyState()
    End Sub
End Class
