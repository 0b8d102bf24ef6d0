' Opens a separate, enlarged read-only window that shows the same data as a report grid. It reads
' the DataSet behind the source control's main view and builds a new GridControl with a master
' view over the first table. When the set has a relation, it adds a detail view for the second
' table. It then picks a formatting routine on the source control by report type, and finally
' applies the skin, fits the columns and shows the window. The form-level fields grid and view are
' replaced on every call, so they always refer to the most recently opened copy.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds a fresh grid from the report control's data and shows it in a new XtraFrmMaxView. The
    ''' form is shown modelessly, so each call opens one more window and nothing here closes earlier
    ''' ones.
    ''' </summary>
    Private Sub doubleclick(ByRef rptControllerReport As XtraUserctrlGC)

        Dim frm As New XtraFrmMaxView

        ' grid is a field of this form and still holds the control built by the previous call, if
        ' any.
        If Not grid Is Nothing Then
            frm.Controls.Remove(grid)
        End If

        Dim ro As Object = Nothing
        Dim dMaster As DataSet = Nothing

        ' gvd starts as a standalone view that belongs to no grid. When the DataSet has no
        ' relation, this unattached view is what the formatting routines receive.
        Dim gvd As New DevExpress.XtraGrid.Views.Grid.GridView

        ' A new control and view replace the field values, so later code in this form that reads
        ' grid or view sees only the newest copy.
        grid = New DevExpress.XtraGrid.GridControl
        view = New DevExpress.XtraGrid.Views.Grid.GridView(grid)


        grid.Visible = True
        view.Columns.Clear()
        view.OptionsDetail.ShowDetailTabs = False
        view.HorzScrollVisibility = ScrollVisibility.Always
        view.VertScrollVisibility = ScrollVisibility.Always
        ' With auto width off, columns keep their own widths and the always-visible horizontal
        ' scrollbar can scroll wide reports.
        view.OptionsView.ColumnAutoWidth = False

        ro = rptControllerReport.gc.DataSource


        ' The source main view must be a GridView bound to a DataView, or the casts throw. The new
        ' grid binds to the same DataSet tables rather than a copy.
        dMaster = CType(CType(rptControllerReport.gc.MainView, GridView).DataSource, DataView).Table.DataSet

        ' Table 0 is the master level. ForceInitialize builds the data structure before the detail
        ' level is registered below.
        grid.DataSource = dMaster.Tables(0)
        grid.ForceInitialize()

        ' Only the first relation is used; any further relations get no detail level in this
        ' window.
        If dMaster.Relations.Count > 0 Then
            If Not dMaster.Relations(0) Is Nothing Then

                ' Creating the view with the grid as its owner attaches it to this control in
                ' place of the unattached one from the start.
                gvd = New DevExpress.XtraGrid.Views.Grid.GridView(grid)
                gvd.Columns.Clear()
                gvd.OptionsDetail.ShowDetailTabs = False
                gvd.OptionsDetail.SmartDetailHeight = True
                gvd.HorzScrollVisibility = ScrollVisibility.Always
                gvd.VertScrollVisibility = ScrollVisibility.Always
                gvd.OptionsView.ColumnAutoWidth = False
                gvd.OptionsBehavior.Editable = False
                gvd.BestFitColumns()

                ' The level is keyed by relation name, which is how the grid matches child rows of
                ' the master to this detail view.
                grid.LevelTree.Nodes.Add(dMaster.Relations(0).RelationName, gvd)

                ' The detail columns come from table 1, which is treated as the child table of
                ' that relation.
                gvd.PopulateColumns(dMaster.Tables(1))

            End If


        End If

        ' The main view must be assigned before its columns are populated and before the
        ' formatting routines run against it.
        grid.MainView = view
        grid.Name = DecodedStrings.Lookup(3728774)

        grid.ViewCollection.AddRange(New BaseView() {view})

        view.GridControl = grid
        view.Name = DecodedStrings.Lookup(3728796)

        ' Creates one column per field of the master table, giving the formatting routines columns
        ' to work with.
        view.PopulateColumns(dMaster.Tables(0))

        'Report Format
        Select Case rptControllerReport.m_strReportType
            Case DecodedStrings.Lookup(3728818)
                rptControllerReport.FormatReportGridViewIV001(view, gvd)

            Case DecodedStrings.Lookup(3728832)
                rptControllerReport.FormatReportGridViewIV002(view, gvd)

            Case DecodedStrings.Lookup(3728846)
                rptControllerReport.FormatReportGridViewIV003(view, gvd, dMaster)

            Case DecodedStrings.Lookup(3728860)
                rptControllerReport.FormatReportGridViewIV004(view, gvd)

            Case DecodedStrings.Lookup(3728874)
                rptControllerReport.FormatReportGridViewIV005(view, gvd)


            Case DecodedStrings.Lookup(3728888)
                rptControllerReport.FormatReportgridViewIV006(view)

            Case DecodedStrings.Lookup(3728902)
                rptControllerReport.FormatReportgridViewIV008(view)

            Case DecodedStrings.Lookup(3728916)
                rptControllerReport.FormatReportgridViewIV009(view)

            Case DecodedStrings.Lookup(3728930)
                rptControllerReport.FormatReportgridViewSL001(view)

            Case DecodedStrings.Lookup(3728944)
                rptControllerReport.FormatReportgridViewST001(view, gvd)

            Case DecodedStrings.Lookup(3728958)
                rptControllerReport.FormatReportgridViewST003(view, gvd)

            Case DecodedStrings.Lookup(3728972)
                rptControllerReport.FormatReportgridViewSR002(view, gvd)

            Case DecodedStrings.Lookup(3728986)
                rptControllerReport.FormatReportgridViewSR003(view, gvd)

            Case DecodedStrings.Lookup(3729000)
                rptControllerReport.FormatReportgridViewAL002(view)

            Case DecodedStrings.Lookup(3729014)
                rptControllerReport.FormatReportgridViewRS010(view)

            Case DecodedStrings.Lookup(3729028)
                rptControllerReport.FormatReportgridViewRS002(view)

            Case DecodedStrings.Lookup(3729042)
                rptControllerReport.FormatReportgridViewRS001(view)

            Case DecodedStrings.Lookup(3729056)
                rptControllerReport.FormatReportgridViewRS009(view)

            Case DecodedStrings.Lookup(3729070)
                rptControllerReport.FormatReportgridViewRS004(view)

            Case DecodedStrings.Lookup(3729084)
                rptControllerReport.FormatReportgridViewRS027(view)

            Case DecodedStrings.Lookup(3729098)
                rptControllerReport.FormatReportgridViewRS028(view)

            Case DecodedStrings.Lookup(3729112)
                rptControllerReport.FormatReportgridViewRS029(view)

            Case DecodedStrings.Lookup(3729126)
                rptControllerReport.FormatReportgridViewRS029Details(view)

            Case DecodedStrings.Lookup(3729154)
                rptControllerReport.FormatReportgridViewRS030(view)

            Case DecodedStrings.Lookup(3729168)
                rptControllerReport.FormatReportgridViewRS031(view)

            Case DecodedStrings.Lookup(3729182)
                rptControllerReport.FormatReportgridViewRS032(view)

            Case DecodedStrings.Lookup(3729196)
                rptControllerReport.FormatReportgridViewRS032Details(view)

            Case DecodedStrings.Lookup(3729224)
                rptControllerReport.FormatReportgridViewRS033(view)

            Case DecodedStrings.Lookup(3729238)
                rptControllerReport.FormatReportgridViewRS006(view)

            Case DecodedStrings.Lookup(3729252)
                rptControllerReport.FormatReportgridViewRS012(view)

            Case DecodedStrings.Lookup(3729266)
                rptControllerReport.FormatReportgridViewRS005(view)

            Case DecodedStrings.Lookup(3729280)
                rptControllerReport.FormatReportgridViewRS007(view)

            Case DecodedStrings.Lookup(3729294)
                rptControllerReport.FormatReportgridViewRS007Details(view)

            Case DecodedStrings.Lookup(3729322)
                rptControllerReport.FormatReportgridViewNewRS007(view)

            Case DecodedStrings.Lookup(3729342)
                rptControllerReport.FormatReportgridViewRS015(view)

            Case DecodedStrings.Lookup(3729356)
                rptControllerReport.FormatReportgridViewRS015Details(view)

            Case DecodedStrings.Lookup(3729384)
                rptControllerReport.FormatReportgridViewRS008(view)

            Case DecodedStrings.Lookup(3729398)
                rptControllerReport.FormatReportgridViewRS003(view)


            Case DecodedStrings.Lookup(3729412)
                rptControllerReport.FormatReportgridViewRS011(view)


            Case DecodedStrings.Lookup(3729426)
                rptControllerReport.FormatReportgridViewRS013(view)


            Case DecodedStrings.Lookup(3729440)
                rptControllerReport.FormatReportgridViewRS014(view)


            Case DecodedStrings.Lookup(3729454)
                rptControllerReport.FormatReportgridViewRS018(view)

            Case DecodedStrings.Lookup(3729468)
                rptControllerReport.FormatReportgridViewRS019(view)


            Case DecodedStrings.Lookup(3729482)
                rptControllerReport.FormatReportgridViewSC001(view)

            Case DecodedStrings.Lookup(3729496)
                rptControllerReport.FormatReportgridViewGM001(view)

            Case DecodedStrings.Lookup(3729510)
                rptControllerReport.FormatReportgridviewHR001(view)

            Case DecodedStrings.Lookup(3729524)
                rptControllerReport.FormatReportgridViewHR002(view, gvd)

            Case DecodedStrings.Lookup(3729538)
                rptControllerReport.FormatReportgridviewHR003(view)

            Case DecodedStrings.Lookup(3729552)
                rptControllerReport.FormatReportgridviewHR004(view)

            Case DecodedStrings.Lookup(3729566)
                rptControllerReport.FormatReportgridviewPM001(view)

            Case DecodedStrings.Lookup(3729580)
                rptControllerReport.FormatReportgridviewPM002(view)

            Case DecodedStrings.Lookup(3729594)
                rptControllerReport.FormatReportgridViewPM004(view, gvd)

            Case DecodedStrings.Lookup(3729608)
                rptControllerReport.FormatReportgridviewSTRANS001(view)
            Case DecodedStrings.Lookup(3729630)
                rptControllerReport.FormatReportgridviewSTRANS002(view)

            Case DecodedStrings.Lookup(3729652)
                rptControllerReport.FormatReportgridViewRS016(view)

            Case DecodedStrings.Lookup(3729666)
                rptControllerReport.FormatReportgridViewRS016Details(view)

            Case DecodedStrings.Lookup(3729694)
                rptControllerReport.FormatReportgridViewRS017(view)

            Case DecodedStrings.Lookup(3729708)
                rptControllerReport.FormatReportgridViewRS020(view)

            Case DecodedStrings.Lookup(3729722)
                rptControllerReport.FormatReportgridViewRS021(view)

            Case DecodedStrings.Lookup(3729736)
                rptControllerReport.FormatReportgridViewRS022(view)

            Case DecodedStrings.Lookup(3729750)
                rptControllerReport.FormatReportgridViewRS023(view)

            Case DecodedStrings.Lookup(3729764)
                rptControllerReport.FormatReportgridViewRS024(view)

            Case DecodedStrings.Lookup(3729778)
                rptControllerReport.FormatReportgridViewRS025(view)

            Case DecodedStrings.Lookup(3729792)
                rptControllerReport.FormatReportgridViewRS026(view)

            Case DecodedStrings.Lookup(3729806)
                rptControllerReport.FormatReportgridViewRS034(view)

            Case DecodedStrings.Lookup(3729820)
                rptControllerReport.FormatReportgridViewRS035(view)

            Case DecodedStrings.Lookup(3729834)
                rptControllerReport.FormatReportgridViewRS036(view)

            Case DecodedStrings.Lookup(3729848)
                rptControllerReport.FormatReportgridViewST037(view)

            Case DecodedStrings.Lookup(3729862)
                rptControllerReport.FormatReportgridViewST038(view)

            Case DecodedStrings.Lookup(3729876)
                rptControllerReport.FormatReportgridViewSR001(view, gvd)

            Case DecodedStrings.Lookup(3729890)
                rptControllerReport.FormatReportgridViewRS040(view)

            Case DecodedStrings.Lookup(3729904)
                rptControllerReport.FormatReportgridViewRS041(view)
        End Select

        ' The grid is added only after formatting, so the window never displays the unformatted
        ' layout.
        frm.Controls.Add(grid)

        ' Brings the grid in front of any other controls already on the max-view form.
        grid.BringToFront()

        ' The caption comes from this window's selected tab. This throws if no tab page is
        ' selected.
        frm.Text = Me.XtraTabControlMain.SelectedTabPage.Text

        ' Skinning runs after the report-specific formatting, for the master view and then the
        ' detail view.
        Common.ApplyDefaultSkinGridView(view, grid)
        ' gvd is assigned at its declaration and never cleared, so this branch runs whether or not
        ' a relation exists.
        If gvd IsNot Nothing Then
            Common.ApplyDefaultSkinGridView(gvd)
            gvd.Columns.View.OptionsBehavior.Editable = False
        End If
        ' Fitting comes after formatting and skinning, so column widths are computed for the final
        ' set of columns.
        view.BestFitColumns()
        ' Columns.View points back to this view, so this makes the whole master grid read-only,
        ' just as the matching line does for the detail view.
        view.Columns.View.OptionsBehavior.Editable = False
        grid.Dock = DockStyle.Fill
        ' Show is modeless and returns at once, leaving this window usable while the enlarged copy
        ' stays open.
        frm.Show()

    End Sub

End Class
