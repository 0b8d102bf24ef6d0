Option Strict On
Option Explicit On

Namespace My.Resources

    ' SQL pieces of the stock reports (clsReportsEstockCard). The texts are in ResourceSQLGenReports.resx.
    Friend NotInheritable Class ResourceSQLGenReports

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.ResourceSQLGenReports", GetType(ResourceSQLGenReports).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_GROUP_BY() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_GROUP_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_1() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_2() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_3() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_4() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_5() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_6() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_7() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_7", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_8() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_8", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_ORDER_BY() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_ORDER_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_SELECT", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_WHERE_1() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_WHERE_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_GROUP_BY() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_GROUP_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_1() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_2() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_3() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_4() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_5() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_6() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_7() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_7", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_8() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_8", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_ORDER_BY() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_ORDER_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_SELECT", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_CYCLECOUNT_STATISTIC_BY_ITEM_WHERE_1() As String
            Get
                Return ResourceManager.GetString("SQL_CYCLECOUNT_STATISTIC_BY_ITEM_WHERE_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_GROUP_BY_1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_GROUP_BY_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_GROUP_BY_2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_GROUP_BY_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_GROUP_BY_3() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_GROUP_BY_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_GROUP_BY_4() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_GROUP_BY_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_3() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_4() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_5() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_6() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_7() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_7", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_ORDER_BY() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_ORDER_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_SELECT", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_WHERE_1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_WHERE_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_WHERE_2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_WHERE_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_ADJ_SUMM_WHERE_3() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_ADJ_SUMM_WHERE_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_GROUP_BY() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_GROUP_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY10() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY10", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY11() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY11", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY12() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY12", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY13() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY13", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY14() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY14", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY15() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY15", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY3() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY4() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY5() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY6() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY8() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY8", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY9() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY9", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_ORDER_BY() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_ORDER_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_SELECT", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_WHERE_1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_WHERE_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_OVERVIEW_WHERE_2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_OVERVIEW_WHERE_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_1() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_10() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_10", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_11() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_11", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_12() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_12", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_13() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_13", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_14() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_14", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_15() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_15", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_16() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_16", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_17() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_17", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_2() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_3() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_4() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_5() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_6() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_7() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_7", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_8() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_8", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_9() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_9", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_INVENTORY_REORDER_ADVICE_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_INVENTORY_REORDER_ADVICE_SELECT", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_LIMIT_START() As String
            Get
                Return ResourceManager.GetString("SQL_LIMIT_START", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_FROM() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_FROM", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_GROUP_BY() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_GROUP_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_1() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_10() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_10", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_11() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_11", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_12() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_12", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_2() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_3() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_4() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_5() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_5", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_6() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_6", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_7() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_7", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_8() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_8", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_INNER_JOIN_9() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_INNER_JOIN_9", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_ORDER_BY() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_ORDER_BY", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_STORAGE_REPORT_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_STORAGE_REPORT_SELECT", Nothing)
            End Get
        End Property

    End Class
End Namespace
