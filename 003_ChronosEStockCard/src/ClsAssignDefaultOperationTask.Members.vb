Partial Public Class ClsAssignDefaultOperationTask

    ''' <summary>The main menu's session, as the operation-task lookup reads it (frmMainMenu.MySession).</summary>
    Private ReadOnly frmMainMenu As New MainMenuSession

    Private NotInheritable Class MainMenuSession
        Public ReadOnly MySession As New TaskLookupSession
    End Class

    ''' <summary>Where the operation tasks are read from: the session's database and company.</summary>
    Private NotInheritable Class TaskLookupSession
        Public ReadOnly Property DefaultUserTSK As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DefaultServerTSK As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>Widens the lookup's drop-down to its columns, never narrower than the editor.</summary>
        Public Sub SetCmbBoxWidth(ByVal lookup As DevExpress.XtraEditors.LookUpEdit)
            lookup.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            lookup.Properties.PopupWidth = Math.Max(lookup.Width, Functions._MinimumLookupPopUpSize.Width)
        End Sub
    End Class

End Class
