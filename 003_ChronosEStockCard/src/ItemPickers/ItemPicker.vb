' Binds DevExpress GridLookUpEdit controls to server-mode XPO collections of items and refreshes
' them later. LoadItems reads item_master filtered by item type, company and status, and ReloadInv
' reads inventory_view filtered by item type and company. Both build the data source only while
' DataSource is Nothing; later calls just reload the existing XPServerCollectionSource, so
' different filter arguments have no effect after the first binding. ResetGLKEJustSaved re-reads
' one row after an edit, ReloadGLK reloads a lookup from an event, and FixGridAppearance applies
' per-user grid settings after each first binding.
Imports Chronos.EStockCard
Imports System.Drawing
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering

Namespace Global.ItemPickers
Module ItemPicker


    ''' <summary>
    ''' Finds the row whose ValueMember (id, as set by the loaders) equals SelectedText, reloads
    ''' that object from the database and repaints the row. If the key is not found, idx is -1,
    ''' rowHandle becomes InvalidRowHandle and nothing is done.
    ''' </summary>
    Sub ResetGLKEJustSaved(ByRef glk As GridLookUpEdit, ByVal SelectedText As String)
        If glk.Properties.DataSource IsNot Nothing Then
            Dim idx As Integer = glk.Properties.GetIndexByKeyValue(SelectedText)
            Dim rowHandle As Integer = If(idx <> -1, glk.Properties.View.GetRowHandle(idx), DevExpress.XtraGrid.GridControl.InvalidRowHandle)
            If idx <> -1 AndAlso glk.Properties.View.IsValidRowHandle(rowHandle) Then
                ' Casting to XPLiteObject lets this work for both item_master and inventory_view
                ' rows.
                With CType(glk.Properties.View.GetRow(rowHandle), XPLiteObject)
                    .Reload()
                End With
                glk.Properties.View.RefreshRow(rowHandle)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Argument order here is company_id then status_id, the reverse of ReloadInv, and the default
    ''' type is Inventory rather than All.
    ''' </summary>
    Sub LoadItems(ByRef db As DBsetting, ByVal company_id As Integer, ByVal status_id As Integer, ByRef glk As GridLookUpEdit, Optional t As ItemType = ItemType.Inventory)
        If glk.Properties.DataSource Is Nothing Then
            ' Sets the global XPO default, so this Session, and any other created later without
            ' its own data layer, connects with this string.
            XpoDefault.ConnectionString = db.DBConnectionString
            Dim classInfo As XPClassInfo
            Dim xpoSession = New Session()

            classInfo = xpoSession.GetClassInfo(GetType(item_master))

            Dim xpCollection As XPServerCollectionSource = Nothing

            ' Values are concatenated into the criteria text, e.g. Inventory, company 3, status 1
            ' gives "item_type='Inventory' AND company_id=3 AND item_master.status_id =1".
            ' NonInventoryAndServices takes every type except 'Inventory'. Any other ItemType
            ' value leaves xpCollection Nothing.
            Select Case t
                Case ItemType.Inventory
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("item_type='Inventory' AND company_id=" & company_id & " AND item_master.status_id =" & status_id & ""))
                Case ItemType.NonInventoryItems
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("item_type='Non Inventory' AND company_id=" & company_id & " AND item_master.status_id =" & status_id & ""))
                Case ItemType.Services
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("item_type='Service' AND company_id=" & company_id & " AND item_master.status_id =" & status_id & ""))
                Case ItemType.NonInventoryAndServices
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("item_type<>'Inventory' AND company_id=" & company_id & " AND item_master.status_id =" & status_id & ""))
                Case ItemType.All
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("company_id=" & company_id & " AND item_master.status_id =" & status_id & ""))
            End Select

            ' Server mode makes the grid page, sort and filter through the
            ' XPServerCollectionSource instead of loading all rows; EditValue will hold the
            ' integer id while item_desc is shown.
            glk.Properties.ServerMode = True
            glk.Properties.DataSource = xpCollection
            glk.Properties.DisplayMember = "item_desc"
            glk.Properties.ValueMember = "id"
            glk.Properties.PopupFormMinSize = New Size(650, 300)
            glk.Properties.View.BestFitColumns()
            ' Column lookups use field names, so they must match the item_master field names.
            glk.Properties.View.Columns("company_id").Visible = False
            glk.Properties.View.Columns("status_id").Visible = False
            glk.Properties.View.Columns("id").Visible = False
            glk.Properties.View.Columns("item_type").Visible = False
            glk.Properties.View.OptionsView.ShowAutoFilterRow = True
            FixGridAppearance(glk)

        Else
            ' Later calls only re-query with the criteria fixed at first binding.
            If TypeOf glk.Properties.DataSource Is DevExpress.Xpo.XPServerCollectionSource Then
                CType(glk.Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Same flow as LoadItems but over inventory_view, and the criteria filter only on item_type
    ''' and company_id.
    ''' </summary>
    Sub ReloadInv(ByRef db As DBsetting, ByVal status_id As Integer, ByVal company_id As Integer, ByRef glk As GridLookUpEdit, Optional t As ItemType = ItemType.All)
        If glk.Properties.DataSource Is Nothing Then
            XpoDefault.ConnectionString = db.DBConnectionString
            Dim classInfo As XPClassInfo
            Dim xpoSession = New Session()

            classInfo = xpoSession.GetClassInfo(GetType(inventory_view))


            Dim xpCollection As XPServerCollectionSource = Nothing

            Select Case t
                Case ItemType.Inventory
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse(" item_type='Inventory' AND company_id=" & company_id & ""))
                Case ItemType.NonInventoryItems
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse(" item_type='Non Inventory' AND company_id=" & company_id & ""))
                Case ItemType.Services
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse(" item_type='Service' AND company_id=" & company_id & ""))
                Case ItemType.NonInventoryAndServices
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse(" item_type<>'Inventory' AND company_id=" & company_id & ""))
                Case ItemType.All
                    xpCollection = New XPServerCollectionSource(xpoSession, classInfo, CriteriaOperator.Parse("company_id=" & company_id & ""))
            End Select


            glk.Properties.ServerMode = True
            glk.Properties.DataSource = xpCollection
            glk.Properties.DisplayMember = "item_desc"
            glk.Properties.ValueMember = "id"
            glk.Properties.PopupFormMinSize = New Size(600, 300)
            glk.Properties.View.BestFitColumns()
            glk.Properties.View.Columns("company_id").Visible = False
            glk.Properties.View.Columns("status_id").Visible = False
            glk.Properties.View.Columns("id").Visible = False
            ' item_type stays visible here, unlike in LoadItems, but cannot be chosen from the
            ' column customization form.
            glk.Properties.View.Columns("item_type").OptionsColumn.ShowInCustomizationForm = False
            glk.Properties.View.OptionsView.ShowAutoFilterRow = True
            FixGridAppearance(glk)
        Else
            If TypeOf glk.Properties.DataSource Is DevExpress.Xpo.XPServerCollectionSource Then
                CType(glk.Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has the EventHandler signature so it can be attached to editor events; it reloads only when
    ''' sender is a GridLookUpEdit bound to an XPServerCollectionSource and does nothing otherwise.
    ''' </summary>
    Sub ReloadGLK(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
            If TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource IsNot Nothing Then
                If TypeOf TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource Is DevExpress.Xpo.XPServerCollectionSource Then
                    TryCast(TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives every view it configures the same name, which is also passed to SetGridCustomization
    ''' with the current user's ID. It also adds drag-drop and column-width handlers each time it
    ''' runs.
    ''' </summary>
    Sub FixGridAppearance(ByRef glk As DevExpress.XtraEditors.GridLookUpEdit)
        glk.Properties.View.Name = "sciGridLookUpEditView"
        AddHandler glk.Properties.View.DragObjectDrop, AddressOf DragObjectDrop
        AddHandler glk.Properties.View.ColumnWidthChanged, AddressOf ColumnWidthChanged
        With glk.Properties
            SetGridCustomization(.View, "sciGridLookUpEditView", CurrentUser.UserID, ChronosPersistence)
        End With
    End Sub
End Module
End Namespace
