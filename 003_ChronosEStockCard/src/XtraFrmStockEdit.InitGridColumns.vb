' Sets up the two DevExpress grid views on the stock edit form, gvStockEdit and gvDetails, once
' their columns exist. For each view it turns editing on for the whole view. It then locks single
' columns, tints others with a light yellow cell background, hides a few, and applies custom
' display formatting with the grossFormat string. Each column is found by the field name that
' EncodedStrings.Lookup returns for a numeric key, so every key must resolve to a column the view
' already holds. The method is a partial of the form class and uses the form's grid fields and the
' grossFormat value it can reach, with a wait cursor shown for the whole pass.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports eStockCard3.clsSettings
Imports DevExpress.XtraLayout

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Default Definition"
    ''' <summary>
    ''' Applies a fixed list of column settings to both views in one straight pass with no branches,
    ''' so each call sets exactly the same properties. Each column is reached through the view's
    ''' Columns indexer by name, so the views must already contain their columns when this runs. In
    ''' practice the grids have to be bound or filled first. Called before that, the lookups find no
    ''' column and the first property assignment fails.
    ''' </summary>
    Private Sub InitGridColumns()

        ' The wait cursor is set on the form and only reset at the last line. There is no
        ' Try/Finally, so if any statement below throws, the method leaves with the busy cursor
        ' still showing.
        Me.Cursor = Cursors.WaitCursor

        ' The view-level Editable switch and the per-column AllowEdit flags are separate
        ' properties, so their order does not matter. The view allows editing, and any column not
        ' named in an AllowEdit = False line below keeps its default and stays editable in the
        ' grid.
        gvStockEdit.OptionsBehavior.Editable = True
        ' Each statement turns a numeric key into a field name through EncodedStrings.Lookup and
        ' indexes this view's column collection with it. If a key names a field that is not a
        ' column of this view, no column is found and setting a property on it throws. That
        ' exception also skips every statement after it.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426310)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426332)).OptionsColumn.AllowEdit = False
        ' AppearanceCell tints only the data cells of the named column, not its header or other
        ' columns. The tint is set apart from AllowEdit, so whether a tinted column can be edited
        ' depends only on whether an AllowEdit line also names it.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426354)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3426376)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426386)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3426396)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426406)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3426432)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426458)).OptionsColumn.AllowEdit = False
        ' Visible = False takes the column off the screen but keeps it in the view's column
        ' collection and bound data. Other code can still read or set its values through the view
        ' even though the user cannot see them.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426480)).Visible = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426502)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426530)).OptionsColumn.AllowEdit = False
        ' FormatType.Custom here and the FormatString on the next line are looked up with two
        ' different keys. Each setting lands on whichever column its own key names, so the pairing
        ' between them depends on what the two keys resolve to.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426564)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        ' The column keeps the string grossFormat held when this line ran. Assigning a new value
        ' to grossFormat later does not change what the grid shows until this method runs again.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426598)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3426632)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426658)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426692)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3426726)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3426760)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426796)).OptionsColumn.AllowEdit = False
        ' Hiding is per view and per column, so this hidden column and the one hidden earlier in
        ' this section stay hidden even if the rest of the form changes other column settings.
        gvStockEdit.Columns(EncodedStrings.Lookup(3426820)).Visible = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426844)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426880)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3426916)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3426952)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3426990)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3427028)).DisplayFormat.FormatString = grossFormat
        ' The tint is the fixed named color LightGoldenrodYellow rather than a setting. Changing
        ' it means editing every BackColor line in both sections, or the two grids will show mixed
        ' colors.
        gvStockEdit.Columns(EncodedStrings.Lookup(3427066)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427088)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427112)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427142)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427162)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3427196)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427228)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427266)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3427286)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3427316)).OptionsColumn.AllowEdit = False
        gvStockEdit.Columns(EncodedStrings.Lookup(3427336)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427356)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427372)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427392)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' The statements are not grouped by effect, and each one sets a single independent
        ' property. A column gets several settings only when it is named in several lines. Lines
        ' for different properties can be reordered freely, and adding a rule for a column means
        ' adding one more line with that column's key.
        gvStockEdit.Columns(EncodedStrings.Lookup(3427420)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3427448)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3427476)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427502)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3427528)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3427554)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427578)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427608)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427632)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427662)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427678)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427700)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427718)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427740)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427764)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427796)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427824)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427838)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427856)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427878)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427900)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427916)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427950)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3427974)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' Another FormatType and FormatString pair, again on two separate keys. Removing either
        ' line alone leaves its column with only the other half of the formatting.
        gvStockEdit.Columns(EncodedStrings.Lookup(3428006)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3428038)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3428070)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428098)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvStockEdit.Columns(EncodedStrings.Lookup(3428126)).DisplayFormat.FormatString = grossFormat
        gvStockEdit.Columns(EncodedStrings.Lookup(3428154)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428182)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428210)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428238)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428266)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428294)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428322)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428350)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428378)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428406)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428436)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428472)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428508)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428544)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428580)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428616)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428652)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428688)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvStockEdit.Columns(EncodedStrings.Lookup(3428724)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' This is the last gvStockEdit column line. If a field is removed from the data that feeds
        ' gvStockEdit, its line here must be removed too, or the missing column throws and the
        ' gvDetails setup below never runs.
        gvStockEdit.Columns(EncodedStrings.Lookup(3428760)).AppearanceCell.BackColor = Color.LightGoldenrodYellow

        ' gvDetails is set up the same way but apart from gvStockEdit, with its own set of keys. A
        ' field shown in both grids needs a line in each section to get the same treatment, and a
        ' line here has no effect on gvStockEdit.
        gvDetails.OptionsBehavior.Editable = True
        ' AllowEdit = False only stops the in-grid editor from opening on this column. The column
        ' still shows its values, and code can still write to it through the view or its data
        ' source.
        gvDetails.Columns(EncodedStrings.Lookup(3428798)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3428814)).OptionsColumn.AllowEdit = False
        ' Cell tinting in this view works as in gvStockEdit, and the two views keep separate
        ' appearance objects. Tinting a column here does not tint a column with the same field in
        ' the other grid.
        gvDetails.Columns(EncodedStrings.Lookup(3428830)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3428850)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3428870)).OptionsColumn.AllowEdit = False
        ' Both views take their format string from the same grossFormat value. The formatted
        ' columns in gvStockEdit and gvDetails show numbers alike as long as grossFormat is set
        ' before this method runs.
        gvDetails.Columns(EncodedStrings.Lookup(3428898)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvDetails.Columns(EncodedStrings.Lookup(3428926)).DisplayFormat.FormatString = grossFormat
        gvDetails.Columns(EncodedStrings.Lookup(3428954)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3428976)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3428998)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429020)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429042)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429066)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429096)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429106)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429122)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429138)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429156)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429174)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429210)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429240)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429264)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429292)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429310)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429328)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429346)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429364)).OptionsColumn.AllowEdit = False
        ' This is the only Visible = False line in the gvDetails section. Every other gvDetails
        ' column keeps its default visibility unless code elsewhere changes it.
        gvDetails.Columns(EncodedStrings.Lookup(3429388)).Visible = False
        gvDetails.Columns(EncodedStrings.Lookup(3429412)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429432)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429464)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429502)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429532)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429554)).OptionsColumn.AllowEdit = False
        gvDetails.Columns(EncodedStrings.Lookup(3429574)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429594)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429610)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429630)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' Like every format pair in this method, the type and the string are set through different
        ' keys and so land on the columns those keys name.
        gvDetails.Columns(EncodedStrings.Lookup(3429658)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvDetails.Columns(EncodedStrings.Lookup(3429686)).DisplayFormat.FormatString = grossFormat
        gvDetails.Columns(EncodedStrings.Lookup(3429714)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429740)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvDetails.Columns(EncodedStrings.Lookup(3429766)).DisplayFormat.FormatString = grossFormat
        gvDetails.Columns(EncodedStrings.Lookup(3429792)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429816)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429846)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429870)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429900)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429916)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429938)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429956)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3429978)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430002)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430034)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430062)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430076)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430094)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430116)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430138)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430154)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430188)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430212)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' The format string is assigned as is, with no check. Whatever grossFormat holds is what
        ' this column's display formatting uses.
        gvDetails.Columns(EncodedStrings.Lookup(3430244)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvDetails.Columns(EncodedStrings.Lookup(3430276)).DisplayFormat.FormatString = grossFormat
        gvDetails.Columns(EncodedStrings.Lookup(3430308)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430336)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        gvDetails.Columns(EncodedStrings.Lookup(3430364)).DisplayFormat.FormatString = grossFormat
        gvDetails.Columns(EncodedStrings.Lookup(3430392)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430420)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430448)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430476)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430504)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430532)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430560)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430588)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430616)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430644)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430674)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430710)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430746)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430782)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430818)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430854)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430890)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430926)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        gvDetails.Columns(EncodedStrings.Lookup(3430962)).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        ' This is the last gvDetails column line. A gvDetails lookup that fails here or anywhere
        ' above leaves gvStockEdit fully set up but gvDetails only partly set up, because
        ' gvStockEdit was handled first.
        gvDetails.Columns(EncodedStrings.Lookup(3430998)).AppearanceCell.BackColor = Color.LightGoldenrodYellow

        ' The cursor is set to Cursors.Default, not back to whatever the form showed before the
        ' wait cursor. A custom cursor the form had before this call is therefore replaced.
        Me.Cursor = Cursors.Default

    End Sub
#End Region


End Class
