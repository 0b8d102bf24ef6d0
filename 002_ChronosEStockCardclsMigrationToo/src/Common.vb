''' <summary>
''' Shared helpers of the library: value conversions for rows read from the database (also called
''' by 003 as clsMigrationTools.Common) and the grid look the migration list uses. Same rules as
''' 003's Common.
''' </summary>
Public Class Common

    ''' <summary>Nothing and DBNull give "", anything else its text.</summary>
    Public Shared Function GetString(ByVal value As Object) As String
        If value Is Nothing Then
            Return String.Empty
        End If

        If Convert.IsDBNull(value) Then
            Return String.Empty
        End If

        Return value.ToString
    End Function

    ''' <summary>Nothing, DBNull and non-numeric values give 0.0.</summary>
    Public Shared Function GetDouble(ByVal value As Object) As Double
        If value Is Nothing Then
            Return 0.0
        End If

        If Convert.IsDBNull(value) Then
            Return 0.0
        End If

        If IsNumeric(value) Then
            Return Double.Parse(CDbl(value).ToString())
        End If

        Return 0.0
    End Function

    ''' <summary>
    ''' Gives a grid view the shared look: plain white rows, a light-yellow selected row, fixed row
    ''' heights; with a grid, the library's skin.
    ''' </summary>
    Public Shared Sub ApplyDefaultSkinGridView(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal Grid As DevExpress.XtraGrid.GridControl = Nothing, Optional ByVal CloseIndicatorRow As Boolean = False, Optional ByVal SmallFontForRow As Boolean = False)
        View.PaintStyleName = "Office2003"
        View.Appearance.EvenRow.BackColor = Color.White
        View.Appearance.OddRow.BackColor = Color.White
        View.ColumnPanelRowHeight = 32
        View.RowHeight = 25
        View.Appearance.SelectedRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.SelectedRow.ForeColor = Color.Black
        View.Appearance.FocusedRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.FocusedRow.ForeColor = Color.Black
        View.Appearance.HideSelectionRow.BackColor = Color.FromArgb(255, 255, 192)
        View.Appearance.HideSelectionRow.ForeColor = Color.Black
        If CloseIndicatorRow Then View.OptionsView.ShowIndicator = False
        If SmallFontForRow Then
            View.Appearance.Row.Font = New Font(View.Appearance.Row.Font.FontFamily, 8.25F, View.Appearance.Row.Font.Style)
        End If
        If Not Grid Is Nothing Then
            Grid.LookAndFeel.SkinName = g_strSkinName
            Grid.LookAndFeel.UseDefaultLookAndFeel = False
            Grid.LookAndFeel.UseWindowsXPTheme = False
        End If
    End Sub

End Class
