Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UserDesigner

''' <summary>
''' The names the document designer centre's parts use for its session, its lists' columns, its
''' template folder and its layout store (the view report_layout over the report table the print
''' preview's document selector lists), and the steps its buttons call.
''' </summary>
Partial Public Class XtraFrmRptDesign

#Region "Session"
    Private ReadOnly Property DBConnect As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property CompanyId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The company the lists and layouts are kept for (passed where a module key is asked).</summary>
    Private ReadOnly Property easyStockCtrlModule As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property AppUserKey As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property User As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The file-name dialog a new layout is saved under (the save handler shows it).</summary>
    Friend ReadOnly Property rptDesign As XtraFrmEnterReportName
        Get
            Return SaveCommandHandler.frmSaveRepDialog
        End Get
    End Property
#End Region

#Region "Names"
    ''' <summary>Key of this screen's saved layouts (grids and layout control).</summary>
    Private NotInheritable Class eStockCardUserForms
        Public Const REPORT_DESIGN_DOCUMENT As String = "XtraFrmRptDesign"
    End Class
    Private Const DS_RPT_DESIGN_REPORTS As String = eStockCardUserForms.REPORT_DESIGN_DOCUMENT

    Private NotInheritable Class clsUIReportParams
        Public Const T_Integer_Type As String = "System.Int32"
        Public Const T_DateTime_Type As String = "System.DateTime"
    End Class

    ''' <summary>The document list (m_dsReport) and the assigned documents (m_dsReportDefault).</summary>
    Private Const XML_TABLE_REPORT As String = "Report"
    Private Const XML_TABLE_REPORT_DEFAULT As String = "ReportDefault"
    Private Const XML_FLD_ID As String = "NOLDDOCID"
    Private Const XML_FLD_REPORT_ID As String = "NDOCID"
    Private Const XML_FLD_REPORT_NAME As String = "SDOCNAME"
    Private Const XML_FLD_REPORT_TYPE As String = "SDOCUMENTTYPE"
    Private Const XML_FLD_REPORT_NO As String = "SDOCNAME"
    Private Const XML_FLD_REPORT_DESC As String = "SDESCS"
    Private Const XML_FLD_CREATE_BY As String = "SDOCTYPEVER"
    Private Const XML_FLD_CREATE_DATE As String = "SDOCTYPEDATE"
    Private Const XML_FLD_MODIFIED_BY As String = "SVIEWBY"
    Private Const XML_FLD_MODIFIED_DATE As String = "DMODIFYDATE"

    ''' <summary>The same columns under the names the assign/remove steps use.</summary>
    Private NotInheritable Class clsRPT_Tbl
        Public Const DOC_NAME As String = XML_FLD_REPORT_NAME
    End Class
    Private NotInheritable Class clsRPTD_Tbl
        Public Const DOC_NAME As String = XML_FLD_REPORT_NAME
        Public Const ID As String = XML_FLD_REPORT_ID
        Public Const Key As String = XML_FLD_ID
        Public Const RPT_CODE As String = XML_FLD_REPORT_TYPE
    End Class
    ''' <summary>Columns of a removed document's details (Common.GetRemovedDocumentBackToGridList).</summary>
    Private NotInheritable Class clsRPT_ITEM_Tbl
        Public Const ITEM_CODE As String = XML_FLD_ID
    End Class
    Private NotInheritable Class clsITM_Tbl
        Public Const ITM_CODE As String = XML_FLD_ID
        Public Const ITM_NAME As String = XML_FLD_REPORT_DESC
    End Class
    Private NotInheritable Class clsQSC_Tbl
        Public Const QSC_CODE As String = "SDOCUMENTIDNAME"
    End Class
    Private NotInheritable Class clsQSC_TRN_Tbl
        Public Const QSC_TRN_DATE As String = "DCREATEDATE"
        Public Const QSC_OPNBLN_qty As String = XML_FLD_MODIFIED_DATE
        Public Const QSC_OPNBLN_UTY_CODE As String = "SIMAGETYPE"
        Public Const QSC_TRN_CREATE_BY As String = XML_FLD_CREATE_BY
        Public Const QSC_TRN_CREATE_DATE As String = XML_FLD_CREATE_DATE
    End Class

    ''' <summary>Layout templates kept as files: Reports\*.repx in the program's folder.</summary>
    Private ReadOnly Property ProjectPath As String
        Get
            Return AppPath
        End Get
    End Property
    Private ReadOnly Property gs_RPT_FILE_Path As String
        Get
            Return AppPath & C_PATH_RPT_TEMPLATE_FOLDER
        End Get
    End Property
    Private Const C_PATH_RPT_TEMPLATE_FOLDER As String = "\Reports"
    Private Const C_PATH_SLA_STD_RPT As String = C_PATH_RPT_TEMPLATE_FOLDER
    Private Const RPT_FILE_EXT As String = ".repx"
    Private Const C_FILE_RPR_PATTERN As String = "*" & RPT_FILE_EXT
    Private Const DIR_SEPERATOR As String = "\"
    Private NotInheritable Class ResDet
        Public Const str_textReport As String = C_FILE_RPR_PATTERN
    End Class

    Private Const GREGORIAN_DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Private Const gs_DIS_FORMAT_DATETIME As String = GREGORIAN_DATE_FORMAT
    Private Const DateTimeFormat As String = GREGORIAN_DATE_FORMAT

    ''' <summary>Padding the layout had before its padding upgrade.</summary>
    Private Const UPG_FROM_ORG_VERSION As Integer = 0

    ''' <summary>Edit mode the save handler gets for a stored layout being modified.</summary>
    Private Const gs_RPT_DSGN_REPORTS As String = "Update"

    ''' <summary>Stored layouts by id (the report table's layouts).</summary>
    Private Const CONS_R_TABLE As String = "report_layout"
#End Region

#Region "Steps"
    Private Function LoadControlProperty(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return UserLayoutFile.Restore(target, key, userID, company)
    End Function

    Private Sub Disconnect(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(target, key, userID, company)
    End Sub

    ''' <summary>Columns without a caption show their field's name.</summary>
    Private Sub SetGridHeaderText(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If String.IsNullOrEmpty(col.Caption) Then col.Caption = col.FieldName
        Next
    End Sub

    Private Function RetrieveStreamLength(ByVal stream As Stream) As Long
        Return stream.Length
    End Function

    ''' <summary>The stored layout's bytes (empty when the id has none).</summary>
    Private Function MyReportGetData(ByVal id As Long) As Byte()
        Dim cmd As New SqlCommand("SELECT layout FROM " & CONS_R_TABLE & " WHERE id = @id")
        cmd.Parameters.AddWithValue("@id", id)
        GDBsetting.OpenDB()
        cmd.Connection = GDBsetting.DBConnection
        Try
            Dim data As Object = cmd.ExecuteScalar()
            Return If(TypeOf data Is Byte(), CType(data, Byte()), New Byte() {})
        Finally
            GDBsetting.CloseDB()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>Removes a stored layout; True when it was there.</summary>
    Private Function DeleteReport(ByVal dbset As DBsetting, ByVal id As Long, ByVal company As Integer) As Boolean
        Dim cmd As New SqlCommand("DELETE FROM report WHERE report_id = @id")
        cmd.Parameters.AddWithValue("@id", id)
        dbset.OpenDB()
        cmd.Connection = dbset.DBConnection
        Try
            Return cmd.ExecuteNonQuery() > 0
        Finally
            dbset.CloseDB()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>Position of the layout's row in the document list, -1 when it isn't listed.</summary>
    Private Function GetRptCatetory(ByVal id As Long) As Integer
        Dim rows As DataRowCollection = m_dsReport.Tables(0).Rows
        For i As Integer = 0 To rows.Count - 1
            If rows(i).RowState <> DataRowState.Deleted AndAlso rows(i)(XML_FLD_REPORT_ID).ToString = id.ToString Then Return i
        Next
        Return -1
    End Function

    ''' <summary>A name as a LIKE pattern matching only itself.</summary>
    Private Function SPrintUnitSymbol(ByVal name As String) As String
        Return name.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
    End Function

    Private Sub Save_Click()
        SaveCmd()
    End Sub

    ''' <summary>
    ''' Opens the selected document (a template file or a stored layout) in the designer as a new
    ''' layout, so saving asks for its name and keeps the original.
    ''' </summary>
    Private Sub CopyDocument(ByVal sender As Object, ByVal e As EventArgs)
        If GridViewDoc.GetSelectedRows.Length = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim r As DataRow = GridViewDoc.GetDataRow(GridViewDoc.GetSelectedRows(0))
        Dim docName As String = r(clsRPT_Tbl.DOC_NAME).ToString
        Dim report As New ReportDocument
        If IsHardCopyReport(docName) Then
            report.LoadLayout(gs_RPT_FILE_Path & DIR_SEPERATOR & docName & RPT_FILE_EXT)
        Else
            Dim s As MemoryStream = getreportstream(CLng(r(clsRPTD_Tbl.ID).ToString))
            If s Is Nothing Then Exit Sub
            report.LoadLayout(s)
        End If
        report.Tag = r(XML_FLD_REPORT_TYPE).ToString
        Dim pre As New clsPreviewSetting
        pre.ReturnSourceForDocumentDesign(report.Tag.ToString, report)
        Dim frmRptDesign As New XtraFrmReportDesigner
        Dim designPanel As XRDesignPanel = frmRptDesign.XrDesignPanel1
        designPanel.AddCommandHandler(New SaveCommandHandler(designPanel, "New", report.Tag.ToString, 0, 0, m_dsReport))
        designPanel.AddCommandHandler(New CloseButton(designPanel))
        designPanel.OpenReport(report)
        frmRptDesign.Show()
        frmRptDesign.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Assigns the selected documents: each goes from the document list into the assigned list
    ''' (m_dsMaster, saved by SaveCmd as document relations) and out of the document list.
    ''' </summary>
    Private Sub LoadDocumentTobeAssign()
        If GridViewDoc.GetSelectedRows.Length = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If m_dsMaster Is Nothing Then
            m_dsMaster = New DataSet
            Dim t As DataTable = m_dsMaster.Tables.Add(XML_TABLE_REPORT_DEFAULT)
            For Each col As String In New String() {"SDOCNAME", "SDOCUMENTTYPE", "SDOCUMENTTYPEID", "SDOCUMENTTYPEID_OLD", "SVIEWBY"}
                t.Columns.Add(col)
            Next
        End If
        Dim selected As New List(Of DataRow)
        For Each handle As Integer In GridViewDoc.GetSelectedRows
            selected.Add(GridViewDoc.GetDataRow(handle))
        Next
        For Each r As DataRow In selected
            Dim a As DataRow = m_dsMaster.Tables(0).NewRow
            a("SDOCNAME") = r(XML_FLD_REPORT_NAME)
            a("SDOCUMENTTYPE") = r(XML_FLD_REPORT_TYPE)
            a("SDOCUMENTTYPEID") = r(XML_FLD_REPORT_TYPE)
            m_dsMaster.Tables(0).Rows.Add(a)
            m_dsReport.Tables(0).Rows.Remove(r)
        Next
    End Sub
#End Region

End Class
