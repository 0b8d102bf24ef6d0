' Supplies the text DevExpress reporting shows for each ReportStringId it asks about, taking it
' from this application's own resource file instead of the library's built-in strings.
' GetLocalizedString is the only member. On every call it builds a ResourceManager over
' Chronos.EStockCard.Resources. A single Select Case then turns the id into one fixed resource key
' and returns GetString for that key under the current UI culture. Ids with no Case go to the base
' ReportLocalizer unchanged. No state is kept between calls, so calls may come in any order; the
' one thing that must stay in step is the resource file, which needs an entry for every key named
' here.
Imports System.Resources
Imports DevExpress.XtraReports.Localization

''' <summary>
''' Reads report texts from this application's resources rather than the built-in ones. Only the
''' ids listed in GetLocalizedString read from these resources; the rest keep the built-in texts.
''' </summary>
Public Class XtraReportsLocalizer
    Inherits ReportLocalizer

    ''' <summary>
    ''' Maps each ReportStringId to a resource key by hand. The key names follow no single rule,
    ''' so the key for an id cannot be worked out from its name. Check the matching case below
    ''' before adding or renaming a resource entry.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As ReportStringId) As String
        ' The base name must equal the root name of the embedded .resources file, here
        ' Chronos.EStockCard.Resources. It is looked up in the assembly that declares the
        ' runtime type of Me. GetString resolves against CultureInfo.CurrentUICulture and
        ' falls back through parent cultures to the neutral resources, which is what puts the
        ' texts in the user's language. If no resource set can be found at all, GetString
        ' throws MissingManifestResourceException out of this method. A new manager is built
        ' on every call, so this class keeps no cache between calls.
        Dim manager As New ResourceManager("Chronos.EStockCard.Resources", Me.GetType().Assembly)
        ' Select Case compares id with each Case value from the top down and runs only the first
        ' match. Every branch ends in Return, so control never leaves End Select without a result.
        ' If the same ReportStringId were listed twice, only the first Case would ever run and the
        ' second would be dead, so search for an id before adding a case for it.
        Select Case id
            ' Summary function keys drop the SummaryFunction prefix, and some are shortened,
            ' e.g. SummaryFunctionAverage reads strRepAvg.
            Case ReportStringId.SummaryFunctionAverage
                ' Worked trace: with CurrentUICulture set to fr-FR, GetString("strRepAvg") looks
                ' first in an fr-FR satellite, then in fr, then in the neutral resources of the
                ' main assembly, and returns the first string found. If none of them holds
                ' strRepAvg, the result is Nothing.
                Return manager.GetString("strRepAvg")
            Case ReportStringId.SummaryFunctionCount
                ' Of the six summary keys in this run, only Average is shortened. Count, Custom,
                ' Max, Min and Sum keep the full word after the dropped prefix, so
                ' SummaryFunctionCount reads strRepCount.
                Return manager.GetString("strRepCount")
            Case ReportStringId.SummaryFunctionCustom
                ' Editing the strRepCustom entry changes only this summary-function text, because
                ' no other case in this method reads that key.
                Return manager.GetString("strRepCustom")
            Case ReportStringId.SummaryFunctionMax
                Return manager.GetString("strRepMax")
            Case ReportStringId.SummaryFunctionMin
                Return manager.GetString("strRepMin")
            Case ReportStringId.SummaryFunctionSum
                Return manager.GetString("strRepSum")
            ' strRepNone belongs to the summary functions. The NoneString operator reads
            ' strRepNoneOperator, so the two can be translated differently.
            Case ReportStringId.SummaryFunctionNone
                Return manager.GetString("strRepNone")
            ' Singular key strRepUserName; UserNames further down reads the separate key
            ' strRepUserNames.
            Case ReportStringId.UserNamesString
                Return manager.GetString("strRepUserName")
            ' Singular key strRepRunningTotal; RunningTotals further down reads
            ' strRepRunningTotals.
            Case ReportStringId.RunningTotalString
                Return manager.GetString("strRepRunningTotal")
            ' Comparison operator keys are "strRep" plus the id without its String suffix,
            ' e.g. GtString reads strRepGt.
            Case ReportStringId.GtString
                ' Gt, Ge, Lt, Le, Eq and Ne map one to one onto six keys, and no two of them share
                ' a key. Each operator can therefore carry its own translation, and a missing
                ' entry blanks only that one operator.
                Return manager.GetString("strRepGt")
            Case ReportStringId.GeString
                Return manager.GetString("strRepGe")
            Case ReportStringId.LtString
                Return manager.GetString("strRepLt")
            Case ReportStringId.LeString
                Return manager.GetString("strRepLe")
            Case ReportStringId.EqString
                Return manager.GetString("strRepEq")
            Case ReportStringId.NeString
                Return manager.GetString("strRepNe")
            Case ReportStringId.BetweenString
                ' BetweenString follows the same rule as the comparison operators: strRep plus the
                ' id without String.
                Return manager.GetString("strRepBetween")
            ' CustomString reads strRepCustomRange, not strRepCustom, which belongs to
            ' SummaryFunctionCustom.
            Case ReportStringId.CustomString
                Return manager.GetString("strRepCustomRange")
            Case ReportStringId.StartsWithString
                ' StartsWith, EndsWith, Contains and NotContains follow the comparison rule as
                ' well, so NotContainsString reads strRepNotContains and not
                ' strRepNotContainsString.
                Return manager.GetString("strRepStartsWith")
            Case ReportStringId.EndsWithString
                Return manager.GetString("strRepEndsWith")
            Case ReportStringId.ContainsString
                Return manager.GetString("strRepContains")
            Case ReportStringId.NotContainsString
                Return manager.GetString("strRepNotContains")
            Case ReportStringId.YesString
                ' Yes/No and True/False use four separate keys, so a translation may word "yes"
                ' differently from "true". Changing strRepYes leaves TrueString untouched.
                Return manager.GetString("strRepYes")
            Case ReportStringId.NoString
                Return manager.GetString("strRepNo")
            Case ReportStringId.TrueString
                Return manager.GetString("strRepTrue")
            Case ReportStringId.FalseString
                Return manager.GetString("strRepFalse")
            Case ReportStringId.NoneString
                Return manager.GetString("strRepNoneOperator")
            Case ReportStringId.DoubleBoundOperatorTypeMustBeCustomException
                ' Keys are matched exactly as written, so the resource entry must carry this
                ' same spelling, which differs from the id name.
                Return manager.GetString("strRepCustonException")
            Case ReportStringId.OpenBracketString
                ' The bracket keys follow the comparison rule: OpenBracketString reads
                ' strRepOpenBracket and CloseBracketString reads strRepCloseBracket.
                Return manager.GetString("strRepOpenBracket")
            Case ReportStringId.CloseBracketString
                Return manager.GetString("strRepCloseBracket")
            ' SortingSearchString reads strRepSort, not a key built from its full name.
            Case ReportStringId.SortingSearchString
                Return manager.GetString("strRepSort")
            Case ReportStringId.SortAscString
                ' SortAscString and SortDescString follow the strRep-plus-id-minus-String rule,
                ' unlike SortingSearchString just above. strRepSort, strRepSortAsc and
                ' strRepSortDesc are therefore three distinct entries, and each must exist on its
                ' own.
                Return manager.GetString("strRepSortAsc")
            Case ReportStringId.SortDescString
                Return manager.GetString("strRepSortDesc")
            ' Criteria keys keep the Criteria part and drop String: CriteriaAndString reads
            ' strRepCriteriaAnd.
            Case ReportStringId.CriteriaAndString
                Return manager.GetString("strRepCriteriaAnd")
            Case ReportStringId.CriteriaOrString
                Return manager.GetString("strRepCriteriaOr")
            Case ReportStringId.CriteriaNotString
                Return manager.GetString("strRepCriteriaNot")
            ' The key does not follow the id: ShowString reads strRepGrpHdrShow.
            Case ReportStringId.ShowString
                Return manager.GetString("strRepGrpHdrShow")
            Case ReportStringId.FalseValueBlank
                ' These three ids have no String suffix to drop, so each key is strRep plus the
                ' whole id: FalseValueBlank reads strRepFalseValueBlank and NullValueBlank reads
                ' strRepNullValueBlank.
                Return manager.GetString("strRepFalseValueBlank")
            Case ReportStringId.TrueValueCheck
                Return manager.GetString("strRepTrueValueCheck")
            Case ReportStringId.NullValueBlank
                Return manager.GetString("strRepNullValueBlank")
            Case ReportStringId.BytesString
                ' Bytes, Odd and Even drop the String suffix like the operator keys: OddString
                ' reads strRepOdd.
                Return manager.GetString("strRepBytes")
            Case ReportStringId.OddString
                Return manager.GetString("strRepOdd")
            Case ReportStringId.EvenString
                Return manager.GetString("strRepEven")
            ' Date-range keys are "strRep" plus the id name unchanged, e.g.
            ' AllDatesInPeriod_Quarter reads strRepAllDatesInPeriod_Quarter.
            Case ReportStringId.Today
                Return manager.GetString("strRepToday")
            Case ReportStringId.Anytime
                Return manager.GetString("strRepAnytime")
            Case ReportStringId.Yesterday
                Return manager.GetString("strRepYesterday")
            Case ReportStringId.MonthToDate
                Return manager.GetString("strRepMonthToDate")
            Case ReportStringId.YearToDate
                Return manager.GetString("strRepYearToDate")
            Case ReportStringId.Last7Days
                ' Digits in the id are kept in the key as written, so Last7Days reads
                ' strRepLast7Days and Next7Days reads strRepNext7Days.
                Return manager.GetString("strRepLast7Days")
            Case ReportStringId.Next7Days
                Return manager.GetString("strRepNext7Days")
            Case ReportStringId.LastWeek
                Return manager.GetString("strRepLastWeek")
            Case ReportStringId.AllDatesInPeriod_Year
                ' The five AllDatesInPeriod cases differ only in the part after the underscore
                ' (Year, Quarter, Month, Week, Day). Each one needs its own resource entry, and
                ' none falls back to another.
                Return manager.GetString("strRepAllDatesInPeriod_Year")
            Case ReportStringId.AllDatesInPeriod_Quarter
                Return manager.GetString("strRepAllDatesInPeriod_Quarter")
            Case ReportStringId.AllDatesInPeriod_Month
                Return manager.GetString("strRepAllDatesInPeriod_Month")
            Case ReportStringId.AllDatesInPeriod_Week
                Return manager.GetString("strRepAllDatesInPeriod_Week")
            Case ReportStringId.AllDatesInPeriod_Day
                Return manager.GetString("strRepAllDatesInPeriod_Day")
            ' Exception keys are "strRep" plus the full id name, e.g. Exception_RootNode reads
            ' strRepException_RootNode.
            Case ReportStringId.Exception_BandsWereNotInitialized
                ' Each exception id in this run has its own key, and no key is shared. A missing
                ' entry therefore affects just that one message. In every case of this run the key
                ' is strRep followed by the id exactly, with its underscores.
                Return manager.GetString("strRepException_BandsWereNotInitialized")
            Case ReportStringId.Exception_CantSetSeveralBandsAsStarting
                Return manager.GetString("strRepException_CantSetSeveralBandsAsStarting")
            Case ReportStringId.Exception_RootNode
                Return manager.GetString("strRepException_RootNode")
            Case ReportStringId.Exception_CantSetSeveralBandsAsRoot
                Return manager.GetString("strRepException_CantSetSeveralBandsAsRoot")
            Case ReportStringId.Exception_CantMakeContainsLoop
                Return manager.GetString("strRepException_CantMakeContainsLoop")
            Case ReportStringId.Exception_CantHorizontallyMergeBands_DifferentDataSource
                ' ResourceManager matches keys case-sensitively by default. An entry whose name
                ' differs from this key only in capitalization would not be found, and this case
                ' would return Nothing.
                Return manager.GetString("strRepException_CantHorizontallyMergeBands_DifferentDataSource")
            Case ReportStringId.Exception_CantHorizontallyMergeBands_TooComplexHierarchy
                Return manager.GetString("strRepException_CantHorizontallyMergeBands_TooComplexHierarchy")
            Case ReportStringId.Exception_CantHorizontallyMergeBands_DifferentStructure
                Return manager.GetString("strRepException_CantHorizontallyMergeBands_DifferentStructure")
            Case ReportStringId.Exception_CantHorizontallyMergeBands_Containers
                Return manager.GetString("strRepException_CantHorizontallyMergeBands_Containers")
            Case ReportStringId.Exception_CantVerticallyMergeBands_DifferentDataSource
                Return manager.GetString("strRepException_CantVerticallyMergeBands_DifferentDataSource")
            Case ReportStringId.Exception_CantVerticallyMergeBands_ParentBandsAreNotEqual
                Return manager.GetString("strRepException_CantVerticallyMergeBands_ParentBandsAreNotEqual")
            Case ReportStringId.Exception_CantVerticallyMergeBands_IntersectingBands
                Return manager.GetString("strRepException_CantVerticallyMergeBands_IntersectingBands")
            Case ReportStringId.Exception_OperationAllowedBetweenBandsWithEqualLevel
                Return manager.GetString("strRepException_OperationAllowedBetweenBandsWithEqualLevel")
            Case ReportStringId.Exception_OperationAppliedOnlyToTheSameBand
                Return manager.GetString("strRepException_OperationAppliedOnlyToTheSameBand")
            Case ReportStringId.Exception_CantUnmergeNotMergedBands
                Return manager.GetString("strRepException_CantUnmergeNotMergedBands")
            Case ReportStringId.Exception_CantHorizontallyMergeBands_SameRows
                Return manager.GetString("strRepException_CantHorizontallyMergeBands_SameRows")
            Case ReportStringId.Exception_CantVerticallyMergeBands_ParentBandsNotMerged
                Return manager.GetString("strRepException_CantVerticallyMergeBands_ParentBandsNotMerged")
            Case ReportStringId.Exception_UnableToReadFile
                Return manager.GetString("strRepException_UnableToReadFile")
            Case ReportStringId.Exception_DefaultConstructor
                Return manager.GetString("strRepException_DefaultConstructor")
            Case ReportStringId.Exception_WrongParameterType
                Return manager.GetString("strRepException_WrongParameterType")
            Case ReportStringId.Exception_BindingsCollectionMustNotHaveReferencesToListSource
                Return manager.GetString("strRepException_BindingsCollectionMustNotHaveReferencesToListSource")
            Case ReportStringId.Exception_FirstRowMustBelongToHeaderBand
                Return manager.GetString("strRepException_FirstRowMustBelongToHeaderBand")
            Case ReportStringId.Exception_InvalidRecordCount
                Return manager.GetString("strRepException_InvalidRecordCount")
            Case ReportStringId.Exception_CantRemoveRowAllCellsHaveText
                Return manager.GetString("strRepException_CantRemoveRowAllCellsHaveText")
            Case ReportStringId.Exception_ReportTemplateIsReadOnly
                Return manager.GetString("strRepException_ReportTemplateIsReadOnly")
            Case ReportStringId.Exception_UnableToParseBinaryLayoutTemplate
                Return manager.GetString("strRepException_UnableToParseBinaryLayoutTemplate")
            Case ReportStringId.Exception_RtfReportTemplateContainsMoreThanOnePage
                Return manager.GetString("strRepException_RtfReportTemplateContainsMoreThanOnePage")
            Case ReportStringId.Exception_InvalidChartSeriesType
                Return manager.GetString("strRepException_InvalidChartSeriesType")
            Case ReportStringId.Exception_InvalidMethodCalling
                Return manager.GetString("strRepException_InvalidMethodCalling")
            Case ReportStringId.Exception_UnableToCreateDataController
                Return manager.GetString("strRepException_UnableToCreateDataController")
            Case ReportStringId.Exception_DuplicatedDataMember
                Return manager.GetString("strRepException_DuplicatedDataMember")
            Case ReportStringId.Exception_InvalidDataMemberPath
                Return manager.GetString("strRepException_InvalidDataMemberPath")
            Case ReportStringId.Exception_InvalidChartDataSourceOrPosition
                Return manager.GetString("strRepException_InvalidChartDataSourceOrPosition")
            Case ReportStringId.Exception_IncorrectGroupFields
                Return manager.GetString("strRepException_IncorrectGroupFields")
            Case ReportStringId.Exception_RecursiveGroup
                Return manager.GetString("strRepException_RecursiveGroup")
            Case ReportStringId.Exception_RelativeCurrentRowField
                Return manager.GetString("strRepException_RelativeCurrentRowField")
            Case ReportStringId.Exception_CantHorizontallyMergeCells_Width
                Return manager.GetString("strRepException_CantHorizontallyMergeCells_Width")
            Case ReportStringId.Exception_CantHorizontallyMergeCells_Type
                Return manager.GetString("strRepException_CantHorizontallyMergeCells_Type")
            Case ReportStringId.Exception_CantHorizontallyMergeCells_Multiline
                Return manager.GetString("strRepException_CantHorizontallyMergeCells_Multiline")
            Case ReportStringId.Exception_CantHorizontallyMergeCells_ProcessDuplicates
                Return manager.GetString("strRepException_CantHorizontallyMergeCells_ProcessDuplicates")
            Case ReportStringId.Exception_CantHorizontallyMergeCells_StringFormat
                Return manager.GetString("strRepException_CantHorizontallyMergeCells_StringFormat")
            Case ReportStringId.Exception_CantVerticallyMergeCells_BorderWidthIsInvalid
                Return manager.GetString("strRepException_CantVerticallyMergeCells_BorderWidthIsInvalid")
            Case ReportStringId.Exception_CantVerticallyMergeCells_Multiline
                Return manager.GetString("strRepException_CantVerticallyMergeCells_Multiline")
            Case ReportStringId.Exception_CantChangeCellData_DuplicatesProcessing
                Return manager.GetString("strRepException_CantChangeCellData_DuplicatesProcessing")
            Case ReportStringId.Exception_CantVerticallyMergeRows_EmptyCell
                Return manager.GetString("strRepException_CantVerticallyMergeRows_EmptyCell")
            Case ReportStringId.Exception_CantVerticallyMergeRows_ContentLength
                Return manager.GetString("strRepException_CantVerticallyMergeRows_ContentLength")
            Case ReportStringId.Exception_CantVerticallyMergeRows_Multiline
                Return manager.GetString("strRepException_CantVerticallyMergeRows_Multiline")
            Case ReportStringId.Exception_CantVerticallyMergeRows_Type
                Return manager.GetString("strRepException_CantVerticallyMergeRows_Type")
            Case ReportStringId.Exception_CantVerticallyMergeRows_StringFormat
                Return manager.GetString("strRepException_CantVerticallyMergeRows_StringFormat")
            Case ReportStringId.Exception_InvalidCollapseLevel
                Return manager.GetString("strRepException_InvalidCollapseLevel")
            Case ReportStringId.Exception_InvalidExpression
                Return manager.GetString("strRepException_InvalidExpression")
            Case ReportStringId.Exception_InvalidExpressionWithBrackets
                Return manager.GetString("strRepException_InvalidExpressionWithBrackets")
            Case ReportStringId.Exception_CantCreateWithSuchTemplate
                Return manager.GetString("strRepException_CantCreateWithSuchTemplate")
            Case ReportStringId.Exception_InvalidReportType
                Return manager.GetString("strRepException_InvalidReportType")
            Case ReportStringId.Exception_InvalidPdfVersion
                Return manager.GetString("strRepException_InvalidPdfVersion")
            Case ReportStringId.Exception_InvalidPrintDialogMode
                Return manager.GetString("strRepException_InvalidPrintDialogMode")
            Case ReportStringId.UserNames
                Return manager.GetString("strRepUserNames")
            ' PageXofN, PageNofY and the two Brush variants each read their own key. Each of
            ' the four needs its own resource entry, or its text comes back as Nothing.
            Case ReportStringId.PageXofN
                Return manager.GetString("strRepPageXofN")
            ' This key is shared with CurrentTotals further down, so changing its text changes
            ' both.
            Case ReportStringId.CurrentTotalsString
                Return manager.GetString("strRepCurrentTotals")
            Case ReportStringId.PageNofY
                Return manager.GetString("strRepPageNofY")
            Case ReportStringId.PageXBrush
                Return manager.GetString("strRepPageXBrush")
            Case ReportStringId.PageNofYBrush
                Return manager.GetString("strRepPageNofYBrush")
            Case ReportStringId.RunningTotals
                Return manager.GetString("strRepRunningTotals")
            ' Same key as CurrentTotalsString above; there is no separate entry for this id.
            Case ReportStringId.CurrentTotals
                Return manager.GetString("strRepCurrentTotals")
            ' Pivot grid keys keep the whole id including StringId, e.g.
            ' PivotGrid_StringId_CsvExportException reads
            ' strRepPivotGrid_StringId_CsvExportException.
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupException
                ' The compiler does not check these key strings against the resource file. A
                ' mistyped character in any of these long pivot grid keys still builds and only
                ' shows up at run time, as a Nothing text.
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupException")
            Case ReportStringId.PivotGrid_StringId_CsvExportException
                Return manager.GetString("strRepPivotGrid_StringId_CsvExportException")
            Case ReportStringId.PivotGrid_StringId_SavePivotGridLayoutToXmlException
                Return manager.GetString("strRepPivotGrid_StringId_SavePivotGridLayoutToXmlException")
            Case ReportStringId.PivotGrid_StringId_RestorePivotGridLayoutFromXmlException
                Return manager.GetString("strRepPivotGrid_StringId_RestorePivotGridLayoutFromXmlException")
            Case ReportStringId.PivotGrid_StringId_LoadPivotGridLayoutFromStreamException
                Return manager.GetString("strRepPivotGrid_StringId_LoadPivotGridLayoutFromStreamException")
            Case ReportStringId.PivotGrid_StringId_SavePivotGridLayoutToStreamException
                Return manager.GetString("strRepPivotGrid_StringId_SavePivotGridLayoutToStreamException")
            Case ReportStringId.PivotGrid_StringId_FieldMustBelongToCurrentPivotGridException
                Return manager.GetString("strRepPivotGrid_StringId_FieldMustBelongToCurrentPivotGridException")
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupSort
                ' DataFieldPopupSort and DataFieldPopupSortBy read two distinct entries even
                ' though one key starts with the other. Lookup matches the whole key, never a
                ' prefix.
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupSort")
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupSortBy
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupSortBy")
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupAscending
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupAscending")
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupDescending
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupDescending")
            Case ReportStringId.PivotGrid_StringId_DataFieldPopupShowValuesWhere
                Return manager.GetString("strRepPivotGrid_StringId_DataFieldPopupShowValuesWhere")
            ' Diagram keys are "strRep" plus the id name unchanged, e.g.
            ' strRepDiagram_StorageIsEmpty.
            Case ReportStringId.Diagram_ConnectionPointsCountException
                Return manager.GetString("strRepDiagram_ConnectionPointsCountException")
            Case ReportStringId.Diagram_InsufficientConnectionPointsException
                Return manager.GetString("strRepDiagram_InsufficientConnectionPointsException")
            Case ReportStringId.Diagram_DefaultConnectionPointsCountException
                Return manager.GetString("strRepDiagram_DefaultConnectionPointsCountException")
            Case ReportStringId.Diagram_BoundDataChangesException
                Return manager.GetString("strRepDiagram_BoundDataChangesException")
            Case ReportStringId.Diagram_ConnectionDataException
                Return manager.GetString("strRepDiagram_ConnectionDataException")
            Case ReportStringId.Diagram_DuplicateDataTableName
                Return manager.GetString("strRepDiagram_DuplicateDataTableName")
            Case ReportStringId.Diagram_AmbiguousReferenceToRelatedDataTableException
                Return manager.GetString("strRepDiagram_AmbiguousReferenceToRelatedDataTableException")
            Case ReportStringId.Diagram_ConnectionAlreadyExists
                Return manager.GetString("strRepDiagram_ConnectionAlreadyExists")
            Case ReportStringId.Diagram_IncorrectConnection
                Return manager.GetString("strRepDiagram_IncorrectConnection")
            Case ReportStringId.Diagram_StorageIsEmpty
                Return manager.GetString("strRepDiagram_StorageIsEmpty")
            Case ReportStringId.Diagram_InvalidDataSource
                Return manager.GetString("strRepDiagram_InvalidDataSource")
            Case ReportStringId.Diagram_InvalidDataSourceParentAndChildRelations
                Return manager.GetString("strRepDiagram_InvalidDataSourceParentAndChildRelations")
            Case ReportStringId.Diagram_DataExplorer_NonExistentRelationName
                ' Both underscores of the id carry into the key, giving
                ' strRepDiagram_DataExplorer_NonExistentRelationName.
                Return manager.GetString("strRepDiagram_DataExplorer_NonExistentRelationName")
            ' Gantt keys are "strRep" plus the id name unchanged, e.g. strRepGantt_NullTask.
            Case ReportStringId.Gantt_ArgumentExceptionMessage
                Return manager.GetString("strRepGantt_ArgumentExceptionMessage")
            Case ReportStringId.Gantt_InvalidOperationExceptionMessage
                Return manager.GetString("strRepGantt_InvalidOperationExceptionMessage")
            Case ReportStringId.Gantt_NullReferenceExceptionMessage
                Return manager.GetString("strRepGantt_NullReferenceExceptionMessage")
            Case ReportStringId.Gantt_TaskManager_CircularDependencyErrorText
                ' The TaskManager ids nest a second underscore part, and the key keeps it:
                ' Gantt_TaskManager_DependencyNotFound reads
                ' strRepGantt_TaskManager_DependencyNotFound.
                Return manager.GetString("strRepGantt_TaskManager_CircularDependencyErrorText")
            Case ReportStringId.Gantt_TaskManager_DependencyNotFound
                Return manager.GetString("strRepGantt_TaskManager_DependencyNotFound")
            Case ReportStringId.Gantt_TaskManager_NoCalendarErrorText
                Return manager.GetString("strRepGantt_TaskManager_NoCalendarErrorText")
            Case ReportStringId.Gantt_TaskManager_NoMasterTaskInCollection
                Return manager.GetString("strRepGantt_TaskManager_NoMasterTaskInCollection")
            Case ReportStringId.Gantt_NullCalendar
                Return manager.GetString("strRepGantt_NullCalendar")
            Case ReportStringId.Gantt_NullTask
                Return manager.GetString("strRepGantt_NullTask")
            Case ReportStringId.LayerIndexException
                ' LayerIndexException and the five ids after it follow the plain rule of strRep
                ' plus the unchanged id; for example, RichText_EmptyNameException reads
                ' strRepRichText_EmptyNameException.
                Return manager.GetString("strRepLayerIndexException")
            Case ReportStringId.RichText_EmptyNameException
                Return manager.GetString("strRepRichText_EmptyNameException")
            Case ReportStringId.RichText_WrongNameException
                Return manager.GetString("strRepRichText_WrongNameException")
            Case ReportStringId.InvalidDataSourceException
                ' InvalidDataSourceException here and Diagram_InvalidDataSource above are
                ' different ids with different keys, so the two messages are translated
                ' separately.
                Return manager.GetString("strRepInvalidDataSourceException")
            Case ReportStringId.InvalidDataMemberException
                Return manager.GetString("strRepInvalidDataMemberException")
            Case ReportStringId.InvalidFieldNameException
                ' InvalidFieldNameException reads strRepInvalidFieldNameException, while
                ' CalculatedField_InvalidFieldNameException further down reads
                ' strCalculatedField_InvalidFieldNameException without Rep. The two entries are
                ' independent of each other.
                Return manager.GetString("strRepInvalidFieldNameException")
            ' These four keys drop the SR_ prefix, e.g. SR_StringIsEmpty reads
            ' strRepStringIsEmpty.
            Case ReportStringId.SR_StringIsEmpty
                Return manager.GetString("strRepStringIsEmpty")
            Case ReportStringId.SR_CantEditTemplate
                Return manager.GetString("strRepCantEditTemplate")
            Case ReportStringId.SR_CantEditTemplate_EmptyPassword
                ' Only the SR_ prefix is dropped; the rest of the id, underscore included, is
                ' kept. SR_CantEditTemplate_EmptyPassword therefore reads
                ' strRepCantEditTemplate_EmptyPassword.
                Return manager.GetString("strRepCantEditTemplate_EmptyPassword")
            Case ReportStringId.SR_CantEditTemplate_InLimitedVersion
                Return manager.GetString("strRepCantEditTemplate_InLimitedVersion")
            ' Here the SR_ prefix is kept, e.g. strRepSR_FontShouldBeEmbedded, unlike the four
            ' cases above.
            Case ReportStringId.SR_FontShouldBeEmbedded
                Return manager.GetString("strRepSR_FontShouldBeEmbedded")
            Case ReportStringId.SR_TypeOfEnumBeString
                Return manager.GetString("strRepSR_TypeOfEnumBeString")
            ' From here on the keys drop "Rep": SunExtensionInitializationException reads
            ' strSunExtensionInitializationException.
            Case ReportStringId.SunExtensionInitializationException
                Return manager.GetString("strSunExtensionInitializationException")
            Case ReportStringId.OnlyBitmapImagesExceptionText
                ' The no-Rep rule applies here too: OnlyBitmapImagesExceptionText reads
                ' strOnlyBitmapImagesExceptionText. An entry added as
                ' strRepOnlyBitmapImagesExceptionText would never be read.
                Return manager.GetString("strOnlyBitmapImagesExceptionText")
            Case ReportStringId.InvalidUnitException
                Return manager.GetString("strInvalidUnitException")
            Case ReportStringId.DestinationIsNotComponent
                Return manager.GetString("strDestinationIsNotComponent")
            Case ReportStringId.RoundRectInvalidRadius
                Return manager.GetString("strRoundRectInvalidRadius")
            Case ReportStringId.InvalidComponentTypeExceptionMessage
                Return manager.GetString("strInvalidComponentTypeExceptionMessage")
            Case ReportStringId.NotComponentExceptionMessage
                Return manager.GetString("strNotComponentExceptionMessage")
            Case ReportStringId.UnknownItemType
                Return manager.GetString("strUnknownItemType")
            Case ReportStringId.ControlCollection_NotExistentItemException
                ' Underscores in the id carry into the key in the no-Rep group as well:
                ' ControlCollection_NotExistentItemException reads
                ' strControlCollection_NotExistentItemException.
                Return manager.GetString("strControlCollection_NotExistentItemException")
            Case ReportStringId.RtfReportHeaderAlignmentException
                Return manager.GetString("strRtfReportHeaderAlignmentException")
            Case ReportStringId.FileIsNotAccessibleException
                Return manager.GetString("strFileIsNotAccessibleException")
            ' The key drops the Exception suffix: strUnknownDataField, not
            ' strUnknownDataFieldException.
            Case ReportStringId.UnknownDataFieldException
                Return manager.GetString("strUnknownDataField")
            Case ReportStringId.CalculatedField_NullExpressionException
                ' The CalculatedField keys keep the Exception suffix. In this no-Rep group only
                ' UnknownDataFieldException, just above, drops it.
                Return manager.GetString("strCalculatedField_NullExpressionException")
            Case ReportStringId.CalculatedField_SelfReferenceException
                Return manager.GetString("strCalculatedField_SelfReferenceException")
            Case ReportStringId.CalculatedField_NameIsNullOrEmptyException
                Return manager.GetString("strCalculatedField_NameIsNullOrEmptyException")
            Case ReportStringId.CalculatedField_DuplicateNameException
                Return manager.GetString("strCalculatedField_DuplicateNameException")
            Case ReportStringId.CalculatedField_InvalidFieldNameException
                Return manager.GetString("strCalculatedField_InvalidFieldNameException")
            Case ReportStringId.BandedGridReport_BandIsNotCreated
                Return manager.GetString("strBandedGridReport_BandIsNotCreated")
            Case ReportStringId.ChartRuntimeException_TypeIsNonCircular
                ' The chart runtime ids keep their whole name, so TypeIsNonCircular and
                ' TypeIsNonCartesian read two separate keys that differ only in their last word.
                Return manager.GetString("strChartRuntimeException_TypeIsNonCircular")
            Case ReportStringId.ChartRuntimeException_TypeIsNonCartesian
                Return manager.GetString("strChartRuntimeException_TypeIsNonCartesian")
            Case ReportStringId.CrossBandControl_IsNotPermitedName
                ' The key repeats the id name letter for letter, so the resource entry must be
                ' spelled exactly as the id is.
                Return manager.GetString("strCrossBandControl_IsNotPermitedName")
            Case ReportStringId.CrossBandControl_DuplicateChildItemNameException
                Return manager.GetString("strCrossBandControl_DuplicateChildItemNameException")
            Case ReportStringId.CannotInsertBand
                ' CannotInsertBand and CannotInsertTemplateBand read separate keys, even though
                ' one name contains the other.
                Return manager.GetString("strCannotInsertBand")
            Case ReportStringId.CannotInsertTemplateBand
                Return manager.GetString("strCannotInsertTemplateBand")
            Case ReportStringId.UnableToRenameNotAddedMember
                Return manager.GetString("strUnableToRenameNotAddedMember")
            Case ReportStringId.LayoutOptionsAreUnavailable_NewLayoutIsNotSet
                Return manager.GetString("strLayoutOptionsAreUnavailable_NewLayoutIsNotSet")
            Case ReportStringId.ServiceInstanceWasNotFoundReportComponentException
                ' To move another id onto this application's resources, add a Case for it above
                ' Case Else together with a matching resource entry. Without the entry, the new
                ' case returns Nothing instead of the built-in text.
                Return manager.GetString("strServiceInstanceWasNotFoundReportComponentException")
            ' Any id not listed above is passed to the base localizer, which supplies its
            ' built-in text. A listed id whose key is absent from the resources behaves
            ' differently: ResourceManager.GetString then returns Nothing.
            Case Else
                ' MyBase.GetLocalizedString runs the inherited ReportLocalizer lookup for the same
                ' id. Removing a Case line above is enough to give that id its built-in text back,
                ' since nothing else in this class refers to individual ids.
                Return MyBase.GetLocalizedString(id)
        End Select
    End Function
End Class
