' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserCtrlMonthEnd

    Private ReadOnly Property gConn As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub SaveGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

#Region "Names of other pieces"
    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private Enum enumPrivilegesCode
        PRV_INV_MEND_V
        PRV_INV_MEND_BALSUM_R
        PRV_INV_MEND_BALDET_ITEM_R
        PRV_INV_MEND_BALDET_LOC_R
        PRV_INV_MEND_AGEQTY_R
        PRV_INV_MEND_AGECOST_R
        PRV_INV_MEND_HOLDSUM_R
        PRV_INV_MEND_INVMENDSUM_R
        PRV_INV_MEND_DAILY_INV_R
        PRV_INV_MEND_SC_R
        PRV_INV_MEND_INMOV_R
        PRV_INV_MEND_GDSMRODET_R
        PRV_INV_MEND_SLIFESUM_R
        PRV_INV_MEND_STOTRSF_R
        PRV_INV_MEND_STOTRSFDET_R
        PRV_INV_MEND_CYCSUM_R
        PRV_INV_MEND_CCITEM_R
        PRV_INV_MEND_CCTXN_R
        PRV_INV_MEND_LOCEMPTY_V
        PRV_INV_MEND_LOCQTY_V
    End Enum
#End Region

End Class
