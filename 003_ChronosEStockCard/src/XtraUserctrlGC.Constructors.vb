' Sets up the control's starting state: each of the four constructors runs the base constructor
' and InitializeComponent, then copies its arguments into the instance fields declared below,
' which the rest of this partial class shares. Which fields get set depends on the overload
' chosen, and any field an overload does not assign keeps its declared default. Visual Basic runs
' field initializers right after MyBase.New and before the rest of the constructor body, so the
' assignments in each constructor replace those defaults rather than being reset by them.
#Region " Imports "

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.Designer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository

#End Region

#Region " Class XtraUserctrlGC "

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Variable Declaration "

    ''' <summary>
    ''' Takes master and detail where clauses plus a report type. The reference date and unit cost
    ''' field default to empty, but the unit currency defaults to "RM", so a caller that omits it
    ''' stores "RM" even though the field's own initializer is an empty string. A call with three
    ''' strings resolves to this overload.
    ''' </summary>
    Public Sub New(ByVal strMasterwhereclause As String, ByVal strDetailwhereclause As String, ByVal strReportType As String, Optional ByVal strReferencedate As String = "", Optional ByVal strUnitCurrencyField As String = "RM", Optional ByVal strUnitCostField As String = "")
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strMasterWhereClause = strMasterwhereclause
        ' Each of these assignments writes a separate field, so their order does not matter;
        ' report group, quick-link settings and both flags keep their defaults under this
        ' overload.
        m_strDetailWhereClause = strDetailwhereclause
        m_strReportType = strReportType
        m_strReferenceDate = strReferencedate
        m_strUnitCostField = strUnitCostField
        m_strUnitCurrencyField = strUnitCurrencyField
    End Sub

    ''' <summary>
    ''' Takes only a report type. Both flags default to False, which matches their field
    ''' initializers, so omitting them leaves the same state. A call with a string followed by a
    ''' Boolean resolves here rather than to the third overload. The where clauses, reference date
    ''' and unit fields stay empty strings, including the unit currency, which does not become "RM"
    ''' here.
    ''' </summary>
    Public Sub New(ByVal ReportType As String, Optional ByVal FromForm As Boolean = False, _
                   Optional ByVal HideDockPanel As Boolean = False)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strReportType = ReportType
        m_blnFromForm = FromForm
        m_blnHideDockPanel = HideDockPanel

    End Sub

    ''' <summary>
    ''' Takes a report group and a report type; a call with exactly two strings resolves here.
    ''' FrmQuickLink and ReportName go to the quick-link fields, not to m_blnFromForm or
    ''' m_strReportName, so m_strReportName stays empty after this overload.
    ''' </summary>
    Public Sub New(ByVal ReportGroup As String, ByVal ReportType As String, _
                   Optional ByVal FrmQuickLink As Boolean = False, Optional ByVal ReportName As String = "")
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strReportGroup = ReportGroup
        m_strReportType = ReportType
        m_blnFromQuickLink = FrmQuickLink
        m_strQuickLinkReportName = ReportName

    End Sub

    ''' <summary>
    ''' Parameterless overload that lets the Windows Forms designer create the control; every field
    ''' keeps its declared default.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Stays Nothing until another member of the class assigns it, so any use before then sees
    ''' Nothing.
    ''' </summary>
    Private m_pivotGrid As DevExpress.XtraPivotGrid.PivotGridControl = Nothing
    Private m_strMasterWhereClause As String = ""
    Private m_strDetailWhereClause As String = ""
    ''' <summary>
    ''' Friend, so other code in the same assembly can read and change the report type as well as
    ''' this class.
    ''' </summary>
    Friend m_strReportType As String = ""
    Private m_blnFromForm As Boolean = False
    Private m_blnHideDockPanel As Boolean = False
    ''' <summary>
    ''' Starts True while m_blnLoaded starts False, so the two flags begin with opposite values.
    ''' </summary>
    Private m_blnFirstTime As Boolean = True
    ''' <summary>
    ''' Each instance gets its own empty DataSet during construction, so this field is not Nothing
    ''' unless something reassigns it.
    ''' </summary>
    Private m_dsReport As DataSet = New DataSet
    Private m_strReferenceDate As String = ""
    Private m_strUnitCurrencyField As String = ""
    Private m_strUnitCostField As String = ""
    Friend m_strReportName As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Date gives Date.MinValue rather than a null, so an unset start or end
    ''' date compares equal to both Nothing and Date.MinValue.
    ''' </summary>
    Private m_dtStartDate As Date = Nothing
    Private m_dtEndDate As Date = Nothing
    Private m_strReportCaption As String = ""
    Private m_strReportGroup As String = ""
    Private m_blnFromQuickLink As Boolean = False
    Private m_strQuickLinkReportName As String = ""
    Private m_strDefaultCaption As String = ""
    ''' <summary>
    ''' String.Empty has the same value as "", so this starts in the same state as the other empty
    ''' string fields.
    ''' </summary>
    Private m_strCurrentFilter As String = String.Empty
    ''' <summary>
    ''' Starts as Nothing while most string fields start empty. The Visual Basic = operator treats
    ''' Nothing and "" as equal, but calling a member such as Length on this field throws until it
    ''' is assigned.
    ''' </summary>
    Private m_strReportKey As String = Nothing
    ''' <summary>
    ''' Starts as Nothing rather than an empty array, so reading Length or indexing throws until an
    ''' array is assigned.
    ''' </summary>
    Private m_arrReportParams As String() = Nothing
    ''' <summary>
    ''' These numbered value fields all start as empty strings, and none of the constructors in this
    ''' file assign them.
    ''' </summary>
    Private m_strValue001 As String = ""
    Private m_strValue002 As String = ""
    Private m_strValue003 As String = ""
    Private m_strValue004 As String = ""
    Private m_strValue005 As String = ""
    Private m_strValue006 As String = ""
    Private m_strValue007 As String = ""
    Private m_strValue008 As String = ""
    Private m_strValue009 As String = ""
    Private m_strValue010 As String = ""
    Private m_strValue011 As String = ""
    Private m_strValue012 As String = ""
    Private m_strValue013 As String = ""
    Private m_strValue014 As String = ""
    Private m_strValue015 As String = ""
    Private m_strValue016 As String = ""
    Private m_strValue017 As String = ""
    Private m_strValue018 As String = ""
    Private m_strValue019 As String = ""
    Private m_strValue020 As String = ""
    Private m_strValue021 As String = ""
    Private m_strValue022 As String = ""
    Private m_strValue023 As String = ""
    Private m_strValue024 As String = ""
    Private m_strValue025 As String = ""
    Private m_strValue026 As String = ""
    Private m_strValue027 As String = ""
    Private m_strValue028 As String = ""
    Private m_strValue029 As String = ""
    Private m_strValue030 As String = ""
    Private m_strValue031 As String = ""
    Private m_strValue032 As String = ""
    Private m_strValue033 As String = ""
    Private m_strValue034 As String = ""
    Private m_strValue035 As String = ""
    Private m_strValue036 As String = ""
    Private m_strValue037 As String = ""
    Private m_strValue038 As String = ""
    Private m_strValue039 As String = ""
    Private m_strValue040 As String = ""
    Private m_strValue041 As String = ""
    Private m_strValue042 As String = ""
    Private m_strValue043 As String = ""
    Private m_strValue044 As String = ""
    Private m_strValue045 As String = ""
    Private m_strValue046 As String = ""
    Private m_strValue047 As String = ""
    Private m_strValue048 As String = ""
    Private m_strValue049 As String = ""
    Private m_strValue050 As String = ""
    Private m_strValue051 As String = ""
    Private m_strValue052 As String = ""
    Private m_strValue053 As String = ""
    Private m_strValue054 As String = ""
    Private m_strValue055 As String = ""
    Private m_strValue056 As String = ""
    Private m_strValue057 As String = ""
    Private m_strValue058 As String = ""
    Private m_strValue059 As String = ""
    Private m_strValue060 As String = ""
    Private m_strValue061 As String = ""
    Private m_strValue062 As String = ""
    Private m_strValue063 As String = ""
    Private m_strValue064 As String = ""
    Private m_strValue065 As String = ""
    Private m_strValue066 As String = ""
    Private m_strValue067 As String = ""
    Private m_strValue068 As String = ""
    Private m_strValue069 As String = ""
    Private m_strValue070 As String = ""
    Private m_strValue071 As String = ""
    Private m_strValue072 As String = ""
    Private m_strValue073 As String = ""
    Private m_strValue074 As String = ""
    Private m_strValue075 As String = ""
    Private m_strValue076 As String = ""
    Private m_strValue077 As String = ""
    Private m_strValue078 As String = ""
    Private m_strValue079 As String = ""
    Private m_strValue080 As String = ""
    Private m_strValue081 As String = ""
    Private m_strValue082 As String = ""
    Private m_strValue083 As String = ""
    Private m_strValue084 As String = ""
    Private m_strValue085 As String = ""
    Private m_strValue086 As String = ""
    Private m_strValue087 As String = ""
    Private m_strValue088 As String = ""
    Private m_strValue089 As String = ""
    Private m_strValue090 As String = ""
    Private m_strValue091 As String = ""
    Private m_strValue092 As String = ""
    Private m_strValue093 As String = ""
    Private m_strValue094 As String = ""
    Private m_strValue095 As String = ""
    Private m_strValue096 As String = ""
    Private m_strValue097 As String = ""
    Private m_strValue098 As String = ""
    Private m_strValue099 As String = ""
    Private m_strValue100 As String = ""
    Private m_strValue101 As String = ""
    Private m_strValue102 As String = ""
    Private m_strValue103 As String = ""
    Private m_strValue104 As String = ""
    Private m_strValue105 As String = ""
    Private m_strValue106 As String = ""
    Private m_strValue107 As String = ""
    Private m_strValue108 As String = ""
    Private m_strValue109 As String = ""
    Private m_strValue110 As String = ""
    Private m_strValue111 As String = ""
    Private m_strValue112 As String = ""
    Private m_strValue113 As String = ""
    Private m_strValue114 As String = ""
    Private m_strValue115 As String = ""
    Private m_strValue116 As String = ""
    Private m_strValue117 As String = ""
    Private m_strValue118 As String = ""
    Private m_strValue119 As String = ""
    Private m_strValue120 As String = ""
    Private m_strValue121 As String = ""
    Private m_strValue122 As String = ""
    Private m_strValue123 As String = ""
    Private m_strValue124 As String = ""
    Private m_strValue125 As String = ""
    Private m_strValue126 As String = ""
    Private m_strValue127 As String = ""
    Private m_strValue128 As String = ""
    Private m_strValue129 As String = ""
    Private m_strValue130 As String = ""
    Private m_strValue131 As String = ""
    Private m_strValue132 As String = ""
    Private m_strValue133 As String = ""
    Private m_strValue134 As String = ""
    Private m_strValue135 As String = ""
    Private m_strValue136 As String = ""
    Private m_strValue137 As String = ""
    ''' <summary>
    ''' Starts False for every instance and no constructor here changes it.
    ''' </summary>
    Private m_blnLoaded As Boolean = False


#End Region

#Region " Windows Form Designer generated code "

#End Region

End Class

#End Region
