' When LayoutControlINCustom restores a layout saved under an older version than
' LayoutVersionInfo.Current, the hidden location map item is moved into the floor map group and
' shown. The add-items button only calls FormModifyState.
Imports Cpm.Messages
Imports System.Drawing.Imaging
Imports System.Resources
Imports System.Data.SqlClient
Imports Chronos.Cls

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub LayoutControlINCustom_LayoutUpgrade(sender As System.Object, e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles LayoutControlINCustom.LayoutUpgrade
        '-- Въвеждане на нови Layout елеменети: Карта на обект по етажи
        If IsOlderLayoutVersion(e.PreviousVersion.ToString(), _
            CInt(LayoutVersionInfo.Current.Major), _
            CInt(LayoutVersionInfo.Current.Minor), _
            CInt(LayoutVersionInfo.Current.Build)) Then
            ' Only a hidden item is moved, so a placement the user already chose survives the
            ' upgrade.
            If LayoutControlItemNewLocationMap.IsHidden Then
                LayoutControlItemNewLocationMap.Parent = LayoutControlGroupFloorMap
                LayoutControlItemNewLocationMap.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dash-separated parts are compared in order and the first differing part decides, e.g.
    ''' "1-2-9" against 1.3.0 gives 2 &lt; 3, so True; equal versions give False.
    ''' </summary>
    Private Shared Function IsOlderLayoutVersion(previous As String, major As Integer, minor As Integer, build As Integer) As Boolean
        Dim current() As Integer = {major, minor, build}
        Dim parts() As String = If(previous, String.Empty).Split("-"c)
        For i As Integer = 0 To current.Length - 1
            Dim value As Integer = 0
            ' Missing or unparsable parts count as 0.
            If i < parts.Length Then Integer.TryParse(parts(i), value)
            If value <> current(i) Then Return value < current(i)
        Next
        Return False
    End Function

    Private Sub cmdAddItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItems.Click
        FormModifyState()
    End Sub
End Class
