' Builds and shows print previews of purchasing and sales documents with DevExpress reports.
' PrintPrevieweStockCardReport logs in on a copy of the database settings and loads the company
' profile. It then asks GetTableForReportPreview for a DataSet holding a master table and a detail
' table, renames those tables with RenameReportDataToMatchDesignName, and hands both datasets to
' the matching Construct…Report method. Each Construct method picks a layout through the document
' selector, binds table 0 to the report and table 1 to its detail report, adds logo and page
' numbers, and marks evaluation copies. It wraps the modal preview between RestorePreviewLayout
' and SavePreviewLayout, which share one XML file of margins, orientation and paper kind per
' document, user and company. ReturnSourceForDocumentDesign feeds the same data under design-time
' table names to a report being designed and adds a column for each calculated field.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Xml

''' <summary>
''' Declares no fields, so every method depends only on its arguments and on shared globals such as
''' DB_SETTING, COMPANY_ID, CurrentUser, PROGRAME_PATH and MASTER_INFO; the fresh instance each
''' Construct method creates for restoring and saving settings behaves like any other.
''' </summary>
Public Class clsPreviewSetting
    ''' <summary>
    ''' Selects the document kind that the dispatcher, the data fetcher and the table renamer all
    ''' switch on. Three members map to a different document name: SalesPacking to
    ''' "SalesPackingList", SalesQuote to "SalesQuotation" and SalesShipping to "ShipList", while
    ''' the other twelve use their own member name. Those names must stay equal to the strDocName of
    ''' each Construct method and to the case labels in ReturnSourceForDocumentDesign.
    ''' </summary>
    Enum ReportTypeEnum
        PurchaseOrder
        GoodsReceiving
        PurchasePayment
        PurchaseBill
        GoodsReturn
        SalesQuote
        SalesOrder
        SalesPicking
        SalesPacking
        SalesShipping
        Invoice
        DeliveryOrder
        SalesReceivePayment
        SalesReturn
        CashSales
    End Enum

    ''' <summary>
    ''' Points calculated fields of a freshly loaded layout at the data a Construct method has just
    ''' bound, deciding by the suffix of each field's DataMember. A field whose DataMember ends in
    ''' "_Detail" gets table 0 of dsReport as its data source. Every Construct method that calls
    ''' this does so after binding, and the table names it relies on are set by
    ''' RenameReportDataToMatchDesignName before the Construct method runs. Only the items of the
    ''' collection are changed; the ByRef reference itself is never reassigned.
    ''' </summary>
    Sub ReinitCalculatedFied(ByRef CalculatedFieldArray As CalculatedFieldCollection, _
                             ByVal dsReport As DataSet)
        ' An empty collection returns at once, so a layout without calculated fields never touches
        ' dsReport, which then may even be Nothing.
        If CalculatedFieldArray.Count = 0 Then Exit Sub

        For Each CalcField As CalculatedField In CalculatedFieldArray
            ' EndsWith(String) is case-sensitive and culture-aware, so a DataMember ending in
            ' "_detail" in lower case does not match.
            If CalcField.DataMember.EndsWith("_Detail") Then
                ' Tables(0) is the master table, which GetTableForReportPreview adds first when
                ' its master fetch returns data.
                CalcField.DataSource = dsReport.Tables(0)
            ElseIf CalcField.DataMember.EndsWith("_DetailDetail") Then
                CalcField.DataSource = dsReport.Tables(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one column per calculated field of the report to the design-time dataset, so each
    ''' calculated field also exists as a real, typed column of a bound table. The column type comes
    ''' from the field's declared FieldType and falls back to Double. It runs at the end of
    ''' ReturnSourceForDocumentDesign, after the tables have been renamed and bound, and because the
    ''' report is bound to these same DataTable objects the new columns show up in its data
    ''' immediately.
    ''' </summary>
    Sub RepopulateCalculatedFieldforDocDesign(ByRef dsReport As DataSet, ByRef Report As ReportDocument)
        Dim typeCalFld As Type
        ' A report with no calculated fields leaves the dataset unchanged, which also skips the
        ' Tables(0) and Tables(1) lookups below.
        If Report.CalculatedFields.Count <= 0 Then Exit Sub
        For Each CalcField As CalculatedField In Report.CalculatedFields
            ' Double is used for fields declared as FieldType.None and for any type name that
            ' Type.GetType cannot resolve.
            typeCalFld = GetType(Double) ' default
            If CalcField.FieldType <> DevExpress.XtraReports.UI.FieldType.None Then
                Dim strFieldType As String = CalcField.FieldType.ToString
                ' Most FieldType names equal a System type name, so "System." plus the name
                ' resolves directly: FieldType.Int32 gives "System.Int32" and FieldType.Decimal
                ' gives "System.Decimal". There is no System.Float, so Float is renamed to Single
                ' first and FieldType.Float becomes System.Single.
                If strFieldType = "Float" Then strFieldType = "Single"
                ' Type.GetType(String) returns Nothing for an unknown name instead of throwing,
                ' which is why the result is tested before it replaces the default.
                Dim typeDeclared As Type = Type.GetType("System." & strFieldType)
                If typeDeclared IsNot Nothing Then typeCalFld = typeDeclared
            End If
            ' The column goes to table 0 when the DataMember ends in "_Detail" and to table 1
            ' otherwise, so the second path needs at least two tables. A name already present in
            ' the target table makes Columns.Add throw a DuplicateNameException, so running this
            ' twice on the same dataset fails.
            If CalcField.DataMember.ToString.EndsWith("_Detail") Then
                dsReport.Tables(0).Columns.Add(CalcField.Name, typeCalFld)
            Else
                dsReport.Tables(1).Columns.Add(CalcField.Name, typeCalFld)
            End If
        Next
    End Sub
    ''' <summary>
    ''' This function will rename temporary report dataset which has generic table name same file as
    ''' document name that is currently being used as report design for that document name. This is
    ''' purposely do as a compromised solution as some of user's report design is using table name for
    ''' dataset seems to me like a weird approach. They rather use normal table name as dataset name for
    ''' running popup preview and when adding a calculated field, they use with "_An" at the end.
    ''' 
    ''' To respect that logic, I do a reverse engineering here, This function will rename popup preview dataset
    ''' to the same name as for report design usage and finally rename back to generic name after that.
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <param name="ReportType"></param>
    ''' <remarks></remarks>
    Sub RenameReportDataToMatchDesignName(ByRef ds As DataSet, ByVal ReportType As ReportTypeEnum)
        ' Holds the document name whose prefix replaces the one on the fetched table names; it
        ' must equal the strDocName of the Construct method that receives the dataset.
        Dim strDocName As String = String.Empty
        ' Every member of ReportTypeEnum has a case here; for example, SalesShipping gives
        ' "ShipList", the same name ConstructSalesShippingReport uses for its layout and settings
        ' file.
        Select Case ReportType
            Case ReportTypeEnum.CashSales
                strDocName = "CashSales"
            Case ReportTypeEnum.DeliveryOrder
                strDocName = "DeliveryOrder"
            Case ReportTypeEnum.GoodsReceiving
                strDocName = "GoodsReceiving"
            Case ReportTypeEnum.GoodsReturn
                strDocName = "GoodsReturn"
            Case ReportTypeEnum.Invoice
                strDocName = "Invoice"
            Case ReportTypeEnum.PurchaseBill
                strDocName = "PurchaseBill"
            Case ReportTypeEnum.PurchaseOrder
                strDocName = "PurchaseOrder"
            Case ReportTypeEnum.PurchasePayment
                strDocName = "PurchasePayment"
            Case ReportTypeEnum.SalesOrder
                strDocName = "SalesOrder"
            Case ReportTypeEnum.SalesPacking
                strDocName = "SalesPackingList"
            Case ReportTypeEnum.SalesPicking
                strDocName = "SalesPicking"
            Case ReportTypeEnum.SalesQuote
                strDocName = "SalesQuotation"
            Case ReportTypeEnum.SalesReceivePayment
                strDocName = "SalesReceivePayment"
            Case ReportTypeEnum.SalesReturn
                strDocName = "SalesReturn"
            Case ReportTypeEnum.SalesShipping
                strDocName = "ShipList"
        End Select

        ' Only table names change, never columns or rows. A table whose name ends in "_Detail" is
        ' renamed to the document name plus "_Detail", e.g. "SalesQuotation_Detail" for
        ' SalesQuote, and a table without that suffix keeps its name.
        For Each tbl As DataTable In ds.Tables
            If tbl.TableName.EndsWith("_Detail") Then
                tbl.TableName = strDocName & "_Detail"
            ElseIf tbl.TableName.EndsWith("_DetailDetail") Then
                tbl.TableName = strDocName & "_DetailDetail"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restore Preview Layout from XML File
    ''' XA9K - List item
    ''' Modified to restore Report Margins from XML File.
    ''' </summary>
    ''' <param name="FileName">XML File Name</param>
    ''' <param name="report">Report Object</param>
    ''' <remarks></remarks>
    Public Function RestorePreviewLayout(ByVal FileName As String, ByVal report As XtraReport) As Boolean
        ' The six values start from the report's current page settings, so a file with no
        ' PageSettingInfo node, or a node with fewer children, leaves the missing settings as they
        ' were. They are held as strings and converted back implicitly when assigned to the report
        ' at the end.
        Dim bot As String = report.PrintingSystem.PageSettings.Margins.Bottom
        Dim top As String = report.PrintingSystem.PageSettings.Margins.Top
        Dim right As String = report.PrintingSystem.PageSettings.Margins.Right
        Dim left As String = report.PrintingSystem.PageSettings.Margins.Left
        Dim land As String = report.PrintingSystem.PageSettings.Landscape
        Dim kind As String = report.PrintingSystem.PageSettings.PaperKind

        ' With no saved file the method returns False before touching the report; this is what
        ' happens the first time a document is previewed for a given user and company, since only
        ' SavePreviewLayout creates the file.
        If Not IO.File.Exists(FileName) Then Return False
        Try
            Dim doc As New XmlDocument
            ' Clearing XmlResolver stops Load from resolving external DTDs or entities that the
            ' file refers to.
            doc.XmlResolver = Nothing
            doc.Load(FileName)
            If doc Is Nothing Then
                Return False
            Else
                ' Children are read by position, not by element name, so the file must keep the
                ' order SavePreviewLayout writes: Bottom, Top, Right, Left, Landscape, PaperKind.
                ' XmlNodeList.Item returns Nothing for an index past the end, which is what the
                ' tests below rely on for shorter nodes. If the file has several PageSettingInfo
                ' nodes, the values of the last one win.
                Dim nodeList As XmlNodeList = doc.SelectNodes("/PreviewSetting/PageSettingInfo")
                For Each node As XmlNode In nodeList
                    ' Child 0 is Bottom; InnerText gives the stored text, e.g. "100" for a saved
                    ' margin of 100.
                    If node.ChildNodes.Item(0) IsNot Nothing Then bot = node.ChildNodes.Item(0).InnerText
                    If node.ChildNodes.Item(1) IsNot Nothing Then top = node.ChildNodes.Item(1).InnerText
                    If node.ChildNodes.Item(2) IsNot Nothing Then right = node.ChildNodes.Item(2).InnerText
                    If node.ChildNodes.Item(3) IsNot Nothing Then left = node.ChildNodes.Item(3).InnerText
                    If node.ChildNodes.Item(4) IsNot Nothing Then land = node.ChildNodes.Item(4).InnerText
                    ' Child 5 is PaperKind, the last value SavePreviewLayout writes.
                    If node.ChildNodes.Item(5) IsNot Nothing Then kind = node.ChildNodes.Item(5).InnerText

                    node = Nothing
                Next
            End If
        Catch ex As Exception
            ' A missing root, malformed XML or a read error shows the full exception text and
            ' returns False, leaving the report's settings unchanged because nothing has been
            ' applied yet.
            MsgBox(ex.ToString)
            Return False
        End Try

        ' The values are applied to the report itself rather than to its PrintingSystem; a saved
        ' Bottom of "100" becomes report.Margins.Bottom = 100 through implicit String-to-Integer
        ' conversion.
        report.Margins.Bottom = bot
        report.Margins.Top = top
        report.Margins.Right = right
        report.Margins.Left = left
        ' The text "True" or "False" written by SavePreviewLayout converts back to the Boolean
        ' Landscape flag.
        report.Landscape = land
        report.PaperKind = kind
        ' True means the file existed and was parsed, even if it held no PageSettingInfo node and
        ' nothing actually changed.
        Return True
    End Function

    ''' <summary>
    ''' Save Preview Layout to XML File
    ''' XA9K - List item
    ''' Modified to save Report Margins to XML File.
    ''' </summary>
    ''' <param name="report">Report Object</param>
    ''' <param name="name">Report Name</param>
    ''' <remarks></remarks>
    Public Sub SavePreviewLayout(ByVal report As XtraReport, ByVal name As String)
        ' Reads from the PrintingSystem rather than the report, so the values saved are those in
        ' effect when the preview dialog closed, including page setup changes the user made in it.
        Dim bot As Integer = report.PrintingSystem.PageSettings.Margins.Bottom
        Dim top As Integer = report.PrintingSystem.PageSettings.Margins.Top
        Dim right As Integer = report.PrintingSystem.PageSettings.Margins.Right
        Dim left As Integer = report.PrintingSystem.PageSettings.Margins.Left
        Dim land As Boolean = report.PrintingSystem.PageSettings.Landscape
        Dim kind As System.Drawing.Printing.PaperKind = report.PrintingSystem.PageSettings.PaperKind

        Try
            Dim utf8 As System.Text.Encoding = System.Text.Encoding.UTF8

            ' The PreviewLayout folder under PROGRAME_PATH is created on the first save. The
            ' Construct methods build the restore path with the same folder, separators and
            ' naming, so both sides must change together.
            If IO.Directory.Exists(PROGRAME_PATH & "PreviewLayout") = False Then
                IO.Directory.CreateDirectory(PROGRAME_PATH & "PreviewLayout")
            End If

            ' The file name joins document name, user ID and company ID; for example, name
            ' "Invoice", user ID "U7" and company 2 give "Invoice_U7_2.xml", so each user keeps
            ' separate settings per company and per document. An existing file with that name is
            ' overwritten.
            Dim dw As XmlTextWriter = New XmlTextWriter(PROGRAME_PATH & "PreviewLayout" & "\" & name & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", utf8)
            ' The order of the elements written below fixes the child positions
            ' RestorePreviewLayout reads: Bottom is child 0 and PaperKind child 5.
            dw.WriteStartDocument()
            dw.WriteStartElement("PreviewSetting")
            dw.WriteStartElement("PageSettingInfo")

            dw.WriteStartElement("Bottom")
            ' The Integer margin is converted to its decimal text, e.g. 100 becomes "100".
            dw.WriteString(bot)
            dw.WriteEndElement()

            dw.WriteStartElement("Top")
            dw.WriteString(top)
            dw.WriteEndElement()

            dw.WriteStartElement("Right")
            dw.WriteString(right)
            dw.WriteEndElement()

            dw.WriteStartElement("Left")
            dw.WriteString(left)
            dw.WriteEndElement()

            dw.WriteStartElement("Landscape")
            ' The Boolean is written as "True" or "False", which converts back to Boolean on
            ' restore.
            dw.WriteString(land)
            dw.WriteEndElement()

            dw.WriteStartElement("PaperKind")
            dw.WriteString(kind)
            dw.WriteEndElement()

            ' Closes PageSettingInfo; WriteEndDocument then closes PreviewSetting, the root that
            ' RestorePreviewLayout's XPath starts from.
            dw.WriteEndElement()
            dw.WriteEndDocument()
            ' Flush and Close push the buffered XML to disk and release the file so the next
            ' restore can open it.
            dw.Flush()
            dw.Close()
            dw = Nothing
        Catch ex As Exception
            ' Errors are reported with a localized resource message instead of the exception text;
            ' the preview has already been shown by then, so only the remembered page settings are
            ' lost.
            XtraMessageBox.Show(My.Resources.Msg_GENERAL_UNABLE_SAVE_LAYOUT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the purchase bill preview. The dataset arrives from PrintPrevieweStockCardReport with
    ''' its master table at index 0 and detail table at index 1, already renamed by
    ''' RenameReportDataToMatchDesignName. The steps run in a fixed order: pick a layout, bind data,
    ''' rebind calculated fields, decorate, restore page settings, show the modal preview, and save
    ''' page settings. Neither ByRef dataset is reassigned here.
    ''' </summary>
    Sub ConstructPurchaseBillReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptPurchaseBill
        Dim strDocName As String = "PurchaseBill"
        Dim frmSelectDoc As New XtraFrmDocSelector
        ' The selector receives the document name and the direct-preview setting before it is
        ' asked for a document ID.
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog opens when direct preview is off or when the selector holds no document ID
        ' yet (ID 0). VB's Or evaluates both sides, so GetDocID is called here even when the
        ' setting alone decides.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        ' The ID decides the layout source: 0 ends the method with nothing shown or saved, 1 loads
        ' the default "PurchaseBill" layout from clsDefaultDocForPreview, and any other value,
        ' negatives included, is passed to DOC_FORM_CON.GetreportStream.
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' When no default stream comes back, the report keeps the layout built into
            ' XtraRptPurchaseBill.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            ' LoadLayout replaces the report's design with the one in the stream, so everything
            ' set on rpt below applies to that loaded design.
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)

        ' A Nothing dataset leaves the report unbound; one table binds only the master, and two
        ' tables also bind the DetailReport band to table 1.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                ' The whole DataSet is the source and DataMember names table 0, so the table name
                ' set before this call must match the field bindings of the loaded layout.
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Runs after binding with the same dataset, so calculated fields with a DataMember ending
        ' in "_Detail" are pointed at the master table.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        ' The logo is looked up for the current COMPANY_ID using the global DB_SETTING, not the
        ' copy logged in by the caller, and is centered in the picture box.
        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        ' Page info shows the current page together with the total page count, laid out by the
        ' resource format string.
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' Only evaluation installs get this watermark and lose three printing-system commands,
            ' which are chosen by numeric casts to PrintingSystemCommand.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                ' Only the size changes, to 100 points; the family is taken from the watermark's
                ' default font.
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                ' TextTransparency uses DevExpress's 0 to 255 scale, so 150 leaves the text partly
                ' see-through; ShowBehind False draws it in front of the report content.
                .TextTransparency = 150
                .ShowBehind = False
            End With
            ' CopyFrom copies the settings into the report's own Watermark object rather than
            ' replacing that object.
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Restore must run before ShowPreviewDialog so the saved margins, orientation and paper
        ' kind apply to the first rendering; its False result, e.g. for a missing file, is ignored
        ' and the report keeps its own settings.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        ' ShowPreviewDialog is modal, so the save below runs only after the user closes the
        ' preview.
        rpt.ShowPreviewDialog(lookandfeel)
        ' The literal "PurchaseBill" equals strDocName, so the save writes the same file the
        ' restore above read, e.g. PurchaseBill_U7_2.xml for user U7 in company 2.
        XtraRptSetting.SavePreviewLayout(rpt, "PurchaseBill")
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the purchase payment preview with the same steps as ConstructPurchaseBillReport, using
    ''' XtraRptPurchasePayment and the document name "PurchasePayment" for the selector, the default
    ''' layout and the settings file.
    ''' </summary>
    Sub ConstructPurchasePaymentReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptPurchasePayment
        Dim strDocName As String = "PurchasePayment"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' Skipping the dialog requires both that direct preview is on and that the selector
        ' already holds a non-zero document ID.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        ' Read after the dialog closes, so a choice made there is the one used.
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            ' ID 1 takes the default layout registered for "PurchasePayment"; a Nothing stream
            ' keeps the compiled design.
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            ' Any ID other than 0 and 1 selects a layout stream from DOC_FORM_CON by that ID.
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' Table 0 drives the main report and table 1 the DetailReport band; with only one table
        ' the detail band keeps whatever source its layout had.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            ' The detail band is bound to the DataTable itself, while the main report is bound to
            ' the whole DataSet with a DataMember.
            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Calculated fields are rebound only after the dataset is attached, using the "_Detail"
        ' suffix of their DataMember.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        ' Logo and page info controls are fields of the report class and are set after the layout
        ' has been loaded.
        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The flag comes from the shared MASTER_INFO object, so every preview in the session
            ' is marked the same way.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If

        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The path is built from strDocName, user and company exactly as SavePreviewLayout builds
        ' it from its name argument, so passing strDocName below keeps restore and save on one
        ' file.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' Saves whatever page settings the preview left, even if the user did not change them.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing

    End Sub

    ''' <summary>
    ''' Shows the purchase order preview using XtraRptPurchaseOrder and the document name
    ''' "PurchaseOrder"; selector, binding, decoration and settings steps run in the same order as
    ''' in the other Construct methods.
    ''' </summary>
    Sub ConstructPurchaseOrderReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptPurchaseOrder
        Dim strDocName As String = "PurchaseOrder"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' With the setting on and a non-zero ID already in the selector, no dialog appears and
        ' that ID is used directly.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        ' An ID of 0 at this point, whether from the selector or from the dialog, ends the method
        ' before anything is shown.
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' A Nothing default stream leaves the design compiled into XtraRptPurchaseOrder in
            ' place.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            ' The stream returned for the chosen ID replaces the compiled design.
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table becomes the report's DataMember by name, so the name set by
        ' RenameReportDataToMatchDesignName must be the one the loaded layout's bindings use.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            ' The second table exists only when GetTableForReportPreview found both a master and a
            ' detail result.
            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' The logo uses COMPANY_ID, the same company whose profile PrintPrevieweStockCardReport
        ' loaded.
        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark text and colour are fixed in code, unlike the page info format, which
            ' comes from resources.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If

        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The settings file name uses "PurchaseOrder", e.g. PurchaseOrder_U7_2.xml for user U7 in
        ' company 2.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' Runs after the modal preview has closed, writing back the page settings it used.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the goods return preview using XtraRptGoodsReturn and the document name "GoodsReturn",
    ''' with the same selector, binding, calculated-field, decoration and settings steps as
    ''' ConstructPurchaseBillReport.
    ''' </summary>
    Sub ConstructGoodsReturnReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptGoodsReturn

        Dim strDocName As String = "GoodsReturn"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog is shown whenever direct preview is off, even when the selector already has a
        ' document ID.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 returns before any binding or preview, so no settings file is written either.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' The default "GoodsReturn" layout is loaded only when clsDefaultDocForPreview returns
            ' a stream.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' A Nothing dataset skips both bindings, and the report is then previewed without data.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            ' The detail band is bound only when the fetch produced a second table.
            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Uses the same dataset as the binding above, so the "_Detail" suffix applied by
        ' RenameReportDataToMatchDesignName decides which fields get table 0.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' Evaluation copies get a diagonal "Evaluation Version" watermark drawn over the
            ' content.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The file read here is GoodsReturn plus user ID plus company ID, the same name
        ' SavePreviewLayout writes below.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' Writing the settings after the dialog closes means the next preview of a goods return
        ' opens with them.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the goods receiving preview using XtraRptGoodsReceiving and the document name
    ''' "GoodsReceiving"; the steps and their order are the same as in the other Construct methods.
    ''' </summary>
    Sub ConstructGoodsReceivingReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptGoodsReceiving
        Dim strDocName As String = "GoodsReceiving"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' When the setting is on but the selector returns 0, the dialog still opens so the user
        ' can pick a layout.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 is the only value that stops the preview; 1 and every other value lead to a layout
        ' load.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            ' The default layout is looked up by the document name "GoodsReceiving".
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table drives the report body through the DataSet and DataMember pair.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            ' The detail table feeds the DetailReport band, which must exist in the loaded layout
            ' for these assignments.
            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If

        End If

        ' Rebinding after the DataSource is set points the "_Detail" calculated fields at table 0
        ' of this dataset.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        ' The logo image comes from Common.getCompanyLogo for the current company and is centered
        ' in the picture box.
        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark font keeps the family of the default font, with its size raised to 100
            ' points.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Saved margins and paper settings are applied before the modal preview renders.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' The name passed here must equal the one used in the restore path above, otherwise
        ' restore and save would use different files.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales order preview using XtraRptSalesOrder and the document name "SalesOrder";
    ''' the layout choice, data binding, decoration and settings steps match the other Construct
    ''' methods.
    ''' </summary>
    Sub ConstructSalesOrderReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesOrder
        Dim strDocName As String = "SalesOrder"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The selector decides whether a document ID is already available; the dialog lets the
        ' user choose one otherwise.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' A zero ID returns at once; the dataset from the caller is then left unused.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            ' The stream for the chosen ID replaces the compiled XtraRptSalesOrder design.
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table, renamed to the "SalesOrder" prefix by the caller, is bound by its
        ' name.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Calculated fields of the loaded layout are rebound to this dataset's master table when
        ' their DataMember ends in "_Detail".
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' Three printing-system commands are hidden only for evaluation installs; full
            ' installs keep all commands.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The restore reads SalesOrder_U7_2.xml for user U7 in company 2, if that file exists.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales picking preview using XtraRptSalesPicking and the document name
    ''' "SalesPicking", following the same sequence as the other Construct methods.
    ''' </summary>
    Sub ConstructSalesPickingReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesPicking
        Dim strDocName As String = "SalesPicking"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' Direct preview with a preset non-zero ID skips the dialog; otherwise the user chooses
        ' the layout.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 ends the method, so no preview is shown and no settings are saved.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' Loads the default picking layout only when one is returned.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' Binding mirrors the other Construct methods: DataSet plus DataMember for the master, the
        ' DataTable for the detail band.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Runs after binding so the rebound calculated fields use the tables now attached to the
        ' report.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The evaluation watermark is configured on a separate object and then copied into the
            ' report.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Page settings saved from an earlier picking preview are applied before this one is
        ' shown.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' The settings written here are read again the next time the same user previews a picking
        ' document in the same company.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales packing list preview using XtraRptSalesPackingList; the document name is
    ''' "SalesPackingList", not the enum name SalesPacking.
    ''' </summary>
    Sub ConstructSalesPackingReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesPackingList
        ' This name matches the one RenameReportDataToMatchDesignName uses for SalesPacking and
        ' the "SalesPackingList" case in ReturnSourceForDocumentDesign.
        Dim strDocName As String = "SalesPackingList"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog is skipped only when direct preview is on and a document ID is already set.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            ' The default layout is requested under "SalesPackingList", the same name used for the
            ' settings file.
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table, named with the "SalesPackingList" prefix, becomes the report's
        ' DataMember.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            ' Table 1 is bound to the detail band when the fetch returned a detail result as well.
            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Calculated fields are rebound after binding, using the "_Detail" suffix of each
        ' DataMember.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark is added only when MASTER_INFO reports an evaluation install.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The settings file here is SalesPackingList_U7_2.xml for user U7 in company 2.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the shipping preview using XtraRptShipList; the document name is "ShipList", not the
    ''' enum name SalesShipping.
    ''' </summary>
    Sub ConstructSalesShippingReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptShipList
        ' "ShipList" is the name RenameReportDataToMatchDesignName uses for SalesShipping and the
        ' case label in ReturnSourceForDocumentDesign, so all three must change together.
        Dim strDocName As String = "ShipList"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 stops here; ID 1 asks for the default "ShipList" layout, and other IDs load a
        ' layout through DOC_FORM_CON.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' When no default stream exists, the compiled XtraRptShipList design is used.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table binds the report body, and a second table binds the DetailReport band.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Rebinds calculated fields to the shipping dataset bound just above.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark uses a fixed text, colour and direction for every document type.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Restore reads ShipList plus user ID plus company ID, the same name SavePreviewLayout
        ' writes below.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the delivery order preview using XtraRptDeliveryOrder and the document name
    ''' "DeliveryOrder", following the same sequence as the other Construct methods.
    ''' </summary>
    Sub ConstructSalesDeliveryReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptDeliveryOrder
        ' The name serves the selector, the default layout lookup and the settings file alike.
        Dim strDocName As String = "DeliveryOrder"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog opens when direct preview is off or when no document ID is preset.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            ' A Nothing default stream leaves the compiled delivery order design in place.
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)

        ' With a Nothing dataset both bindings are skipped and the layout is previewed without
        ' data.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If

        End If

        ' Calculated fields are rebound to the delivery order dataset after it is attached.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' Evaluation installs get the watermark and lose three printing-system commands.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Saved page settings for this user and company are applied before rendering.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        ' The page settings left by the preview are written back after it closes.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales quotation preview using XtraRptSalesQuotation; the document name is
    ''' "SalesQuotation", not the enum name SalesQuote.
    ''' </summary>
    Sub ConstructSalesQuoteReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal LookandFeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesQuotation
        ' This name matches the SalesQuote mapping in RenameReportDataToMatchDesignName and the
        ' "SalesQuotation" case in ReturnSourceForDocumentDesign.
        Dim strDocName As String = "SalesQuotation"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' Direct preview with a preset non-zero ID skips the dialog.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 ends the method; ID 1 takes the default quotation layout, and other IDs load a
        ' layout through DOC_FORM_CON.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The quotation master table becomes the report's DataMember, and its detail table feeds
        ' the DetailReport band.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Rebinds calculated fields whose DataMember ends in "_Detail" to the quotation master
        ' table.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark is the same as in every other Construct method.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The settings file read here is SalesQuotation_U7_2.xml for user U7 in company 2.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        ' Modal: the save below waits until the quotation preview closes.
        rpt.ShowPreviewDialog(LookandFeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the invoice preview using the document name "Invoice", following the same sequence as
    ''' the other Construct methods.
    ''' </summary>
    Sub ConstructSalesInvoiceReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        ' The report class is XtraRptInvoiceNo, while the document name used for layouts and
        ' settings is "Invoice".
        Dim rpt As New XtraRptInvoiceNo
        Dim strDocName As String = "Invoice"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog is skipped only when direct preview is on and a non-zero document ID is
        ' preset.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 ends the method before any data is bound.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The invoice master table is bound by name, so the layout's bindings must use the
        ' "Invoice" prefixed name.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Calculated fields are pointed at the invoice master table when their DataMember ends in
        ' "_Detail".
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark and hidden commands apply only to evaluation installs.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The settings file for invoices is Invoice_U7_2.xml for user U7 in company 2.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(lookandfeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the cash sales preview using XtraRptCashSalesOrder and the document name "CashSales",
    ''' following the same sequence as the other Construct methods.
    ''' </summary>
    Sub ConstructCashSalesReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal LookandFeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptCashSalesOrder
        ' "CashSales" matches the CashSales mapping in RenameReportDataToMatchDesignName and the
        ' first case of ReturnSourceForDocumentDesign.
        Dim strDocName As String = "CashSales"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' With direct preview off, the dialog always opens.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 returns at once; ID 1 takes the default cash sales layout.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The cash sales dataset's detail table comes from the GetTransactionDetail call that
        ' passes the extra True argument.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Rebinds calculated fields after binding, using the "_Detail" suffix.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark is copied into the report only for evaluation installs.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' Restores the cash sales page settings saved for this user and company, if any.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(LookandFeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales return preview using XtraRptSalesReturn and the document name "SalesReturn",
    ''' following the same sequence as the other Construct methods.
    ''' </summary>
    Sub ConstructSalesReturnReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal LookandFeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesReturn
        Dim strDocName As String = "SalesReturn"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The selector's preset ID is used directly only when direct preview is on.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        ' ID 0 ends the method; any non-zero ID leads to a layout load.
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' The master table binds the report body; the detail table binds the DetailReport band.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If

        ' Calculated fields are rebound to the sales return master table.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' Evaluation installs get the watermark drawn in front of the content.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        'modified to enhance saving with current company.
        Dim XtraRptSetting As New clsPreviewSetting
        ' The restore reads SalesReturn plus user ID plus company ID, the same name the save below
        ' writes.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(LookandFeel)
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Shows the sales receive payment preview using XtraRptSalesReceivePay and the document name
    ''' "SalesReceivePayment", following the same sequence as the other Construct methods.
    ''' </summary>
    Sub ConstructSalesReceivePaymentReport(ByRef dsreport As DataSet, ByRef dsCompany As DataSet, ByVal LookandFeel As DevExpress.LookAndFeel.UserLookAndFeel)
        Dim rpt As New XtraRptSalesReceivePay
        Dim strDocName As String = "SalesReceivePayment"
        Dim frmSelectDoc As New XtraFrmDocSelector
        frmSelectDoc.initDocumentSelector(strDocName, My.Settings.direct_print_preview)
        ' The dialog opens when direct preview is off or no document ID is preset.
        If My.Settings.direct_print_preview = False Or frmSelectDoc.GetDocID() = 0 Then
            frmSelectDoc.ShowDialog()
        End If

        ' ID 0 stops here; ID 1 loads the default layout; other IDs load a layout through
        ' DOC_FORM_CON.
        Dim recordsource As Integer = frmSelectDoc.GetDocID
        If recordsource = 0 Then
            Exit Sub
        ElseIf recordsource = 1 Then
            Dim objdef As New clsDefaultDocForPreview
            Dim m As System.IO.MemoryStream = objdef.GetDefaultDoc(strDocName)
            If m IsNot Nothing Then
                rpt.LoadLayout(m)
            End If
        Else
            'XA9k -List Item
            Dim m As System.IO.MemoryStream = DOC_FORM_CON.GetreportStream(recordsource)
            rpt.LoadLayout(m)
        End If

        'ver 2.0
        Common.ShowCompanyInfoOnReport(rpt, dsCompany)


        ' Binding mirrors the other Construct methods, with the payment master as the DataMember.
        If dsreport IsNot Nothing Then
            If dsreport.Tables.Count > 0 Then
                rpt.DataSource = dsreport
                rpt.DataMember = dsreport.Tables(0).TableName
            End If

            If dsreport.Tables.Count > 1 Then
                rpt.DetailReport.DataSource = dsreport.Tables(1)
                rpt.DetailReport.DataMember = dsreport.Tables(1).TableName
            End If
        End If
        ' Rebinds calculated fields to the payment master table after binding.
        ReinitCalculatedFied(rpt.CalculatedFields, dsreport)

        rpt.XrPictureBox.Image = Common.getCompanyLogo(DB_SETTING, COMPANY_ID.ToString)
        rpt.XrPictureBox.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        rpt.XrPageInfo.PageInfo = DevExpress.XtraPrinting.PageInfo.NumberOfTotal
        rpt.XrPageInfo.Format = My.Resources.PageInfoFormatString
        '=======Show Evaluation Water Mark
        If MASTER_INFO.IsEvalution = True Then
            ' The watermark is configured identically to the other Construct methods.
            Dim objWaterMark As New DevExpress.XtraPrinting.Drawing.Watermark
            With objWaterMark
                .Text = "Evaluation Version"
                .TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
                .Font = New Font(objWaterMark.Font.FontFamily, 100)
                .ForeColor = Color.DodgerBlue
                .TextTransparency = 150
                .ShowBehind = False
            End With
            rpt.Watermark.CopyFrom(objWaterMark)
            'disable some printing option
            rpt.PrintingSystem.SetCommandVisibility(CType(26, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(27, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
            rpt.PrintingSystem.SetCommandVisibility(CType(28, DevExpress.XtraPrinting.PrintingSystemCommand), DevExpress.XtraPrinting.CommandVisibility.None)
        End If
        'XA9K - List Item
        Dim XtraRptSetting As New clsPreviewSetting

        ' Restores the payment preview's page settings saved for this user and company.
        XtraRptSetting.RestorePreviewLayout(PROGRAME_PATH & "PreviewLayout\" & strDocName & "_" & CurrentUser.UserID & "_" & COMPANY_ID.ToString & ".xml", rpt)
        rpt.ShowPreviewDialog(LookandFeel)
        ' Saves page settings under "SalesReceivePayment" after the preview closes.
        XtraRptSetting.SavePreviewLayout(rpt, strDocName)
        XtraRptSetting = Nothing
    End Sub

    ''' <summary>
    ''' Entry point for previewing one transaction. It returns False only when the login raises a
    ''' SqlException; any path that finishes without an exception returns True, including a missing
    ''' company profile, where nothing is shown. RevTxnNo is a String, but GetTableForReportPreview
    ''' takes an Integer, so VB converts it implicitly: "1024" becomes 1024, and text that is not a
    ''' number makes the conversion throw.
    ''' </summary>
    Function PrintPrevieweStockCardReport(ByVal ReportType As ReportTypeEnum, ByVal RevTxnNo As String, ByVal LookandFeel As DevExpress.LookAndFeel.UserLookAndFeel) As Boolean
        PrintPrevieweStockCardReport = True
        Dim dsTemp As DataSet
        ' Logs in on the object returned by DB_SETTING.Copy, and that same object is passed to
        ' every data fetch below.
        Dim dbset As DBsetting = DB_SETTING.Copy
        Try
            ' Only a SqlException from the login is caught; other exceptions reach the caller.
            dbset.LoginDB()
        Catch ex As SqlClient.SqlException
            ' Shows the SQL error message and returns False before anything is fetched.
            MsgBox(ex.Message)
            Return False
        End Try

        dsTemp = Nothing
        dsTemp = Nothing
        dsTemp = New DataSet
        ' The company profile is passed to each Construct method as dsCompany.
        dsTemp = Common.LookupCompanyProfile(dbset, COMPANY_ID)

        ' No profile row leaves through Exit Function, which returns the True assigned at the top
        ' without showing a preview.
        If dsTemp Is Nothing OrElse dsTemp.Tables.Count = 0 OrElse dsTemp.Tables(0).Rows.Count = 0 Then
            Exit Function
        End If

        ' Each case runs three steps in a fixed order: fetch, rename, construct. Renaming must
        ' come before construction because the report binding and the calculated-field rebinding
        ' use the new table names.
        Select Case ReportType
            Case ReportTypeEnum.PurchaseBill
                Dim ds As DataSet
                ' The master table is at index 0 and the detail table at index 1 when both fetches
                ' returned data.
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                ' Gives the fetched tables the "PurchaseBill" prefix that the loaded layout
                ' expects.
                RenameReportDataToMatchDesignName(ds, ReportType)
                ' Shows the preview modally and returns only after the user closes it.
                ConstructPurchaseBillReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.PurchasePayment
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructPurchasePaymentReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.PurchaseOrder
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructPurchaseOrderReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.GoodsReturn
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructGoodsReturnReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.GoodsReceiving
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructGoodsReceivingReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesOrder
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesOrderReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesPicking
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesPickingReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesPacking
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesPackingReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesShipping
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ' SalesShipping is renamed with "ShipList" and shown by
                ' ConstructSalesShippingReport, which uses the same name.
                ConstructSalesShippingReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.DeliveryOrder
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesDeliveryReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesQuote
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesQuoteReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.Invoice
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesInvoiceReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.CashSales
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ' Cash sales uses the fetch path that passes the extra True argument for its
                ' detail table.
                ConstructCashSalesReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesReturn
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesReturnReport(ds, dsTemp, LookandFeel)

            Case ReportTypeEnum.SalesReceivePayment
                Dim ds As DataSet
                ds = GetTableForReportPreview(dbset, ReportType, RevTxnNo)
                RenameReportDataToMatchDesignName(ds, ReportType)
                ConstructSalesReceivePaymentReport(ds, dsTemp, LookandFeel)

        End Select

        ' Returned after the chosen preview has closed; a ReportType with no case also reaches
        ' here and returns True.
        Return True
    End Function

    ''' <summary>
    ''' Fetches the master and detail data of one transaction into a new DataSet, master table at
    ''' index 0 and detail table at index 1. Each case fills its fetch class's GetTxnCriteria with
    ''' RevTxnNo, an empty document number and the document type code, then calls
    ''' GetTransactionMaster and GetTransactionDetail with the same criteria. Only the first table
    ''' of each result is kept.
    ''' </summary>
    Function GetTableForReportPreview(ByRef dbset As DBsetting, ByVal ReportType As ReportTypeEnum, ByVal RevTxnNo As Integer) As DataSet
        ' Starts empty; a ReportType with no case, or two fetches that return nothing, yield this
        ' empty DataSet, which the Construct methods then leave unbound.
        Dim m As New DataSet
        Select Case ReportType
            Case ReportTypeEnum.PurchasePayment
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As clsNewPurchasePayment.GetTxnCriteria
                objGetCriteria = New clsNewPurchasePayment.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strPurchasePayNo = String.Empty
                ' The document type code travels with the criteria to the fetch class.
                objGetCriteria.strType = EnumDocType.PPY
                Dim PP As New clsNewPurchasePayment(dbset)
                dsm = PP.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    ' Copy is needed because a DataTable can belong to only one DataSet, so adding
                    ' dsm's own table would throw; the copy keeps schema and rows.
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                ' Uses the same criteria as the master, so both tables describe the same
                ' transaction. If the master fetch returned nothing, this detail table becomes
                ' index 0 and is then bound as the master.
                dsd = PP.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.PurchaseOrder
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewPurchaseOrder.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strPONoNo = String.Empty
                ' Same master-then-detail pattern with EnumDocType.PO and the purchase order fetch
                ' class.
                objGetCriteria.strType = EnumDocType.PO
                Dim OBJPO As New clsNewPurchaseOrder(dbset)
                dsm = OBJPO.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJPO.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.GoodsReturn
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewGoodsReturn.GetTxnCriteria
                objGetCriteria.IntRevTxnNo = RevTxnNo
                objGetCriteria.GReturnNo = String.Empty
                ' Goods return criteria use IntRevTxnNo and GReturnNo, names that differ from the
                ' other criteria classes.
                objGetCriteria.strType = EnumDocType.GRT
                Dim OBJGRT As New clsNewGoodsReturn(dbset)
                dsm = OBJGRT.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJGRT.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.GoodsReceiving
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewGoodsReceiving.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strGRNNo = String.Empty
                objGetCriteria.strType = EnumDocType.GRN
                Dim OBJGRN As New clsNewGoodsReceiving(dbset)
                dsm = OBJGRN.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJGRN.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesOrder
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesOrder.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strSoNoNo = String.Empty
                objGetCriteria.strType = EnumDocType.SO
                Dim OBJSO As New clsNewSalesOrder(dbset)
                dsm = OBJSO.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJSO.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.PurchaseBill
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsPurchaseBill.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strBillNo = String.Empty
                ' Purchase bills use clsPurchaseBill, whose criteria take the transaction number
                ' in intRevTxnNo.
                objGetCriteria.strType = EnumDocType.PB
                Dim OBJPB As New clsPurchaseBill(dbset)
                dsm = OBJPB.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If

                dsd = OBJPB.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesPicking
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As clsNewSalesPicking.GetTxnCriteria
                objGetCriteria = New clsNewSalesPicking.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strPickingNo = String.Empty
                objGetCriteria.strType = EnumDocType.SP
                Dim SP As New clsNewSalesPicking(dbset)
                dsm = SP.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = SP.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesPacking
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesPack.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strPackNo = String.Empty
                ' Sales packing uses EnumDocType.SK with clsNewSalesPack.
                objGetCriteria.strType = EnumDocType.SK
                Dim SK As New clsNewSalesPack(dbset)
                dsm = SK.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = SK.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesShipping
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As clsNewSalesShip.GetTxnCriteria
                objGetCriteria = New clsNewSalesShip.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strShipNo = String.Empty
                ' Sales shipping uses EnumDocType.SHP with clsNewSalesShip.
                objGetCriteria.strType = EnumDocType.SHP
                Dim SHP As New clsNewSalesShip(dbset)
                dsm = SHP.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = SHP.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.DeliveryOrder
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesDeliveryOrder.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strDoNo = String.Empty
                objGetCriteria.strType = EnumDocType.DO
                Dim DO1 As New clsNewSalesDeliveryOrder(dbset)
                dsm = DO1.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = DO1.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesQuote
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsSalesQuotation.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strQuoteNo = String.Empty
                ' Sales quotations use EnumDocType.QT with clsSalesQuotation.
                objGetCriteria.strType = EnumDocType.QT
                Dim OBJQT As New clsSalesQuotation(dbset)
                dsm = OBJQT.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJQT.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.Invoice
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesInvoice.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strInvoiceNo = String.Empty
                objGetCriteria.strType = EnumDocType.IV
                Dim OBJIV As New clsNewSalesInvoice(dbset)
                dsm = OBJIV.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJIV.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.CashSales
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewCashSalesOrder.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strCashNo = String.Empty
                objGetCriteria.strType = EnumDocType.CS
                Dim OBJCS As New clsNewCashSalesOrder(dbset)
                dsm = OBJCS.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                ' Only cash sales passes an extra True to GetTransactionDetail; its effect is
                ' decided inside clsNewCashSalesOrder.
                dsd = OBJCS.GetTransactionDetail(objGetCriteria, True)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesReturn
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesReturn.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strSOReturnNo = String.Empty
                objGetCriteria.strType = EnumDocType.SLR
                Dim OBJSLR As New clsNewSalesReturn(dbset)
                dsm = OBJSLR.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJSLR.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If

            Case ReportTypeEnum.SalesReceivePayment
                Dim dsd As DataSet
                Dim dsm As DataSet
                Dim objGetCriteria As New clsNewSalesReceivePayment.GetTxnCriteria
                objGetCriteria.intRevTxnNo = RevTxnNo
                objGetCriteria.strReceivePayNo = String.Empty
                ' Receive payments use EnumDocType.RP; the detail result is appended after the
                ' master as in every other case.
                objGetCriteria.strType = EnumDocType.RP
                Dim OBJrp As New clsNewSalesReceivePayment(dbset)
                dsm = OBJrp.GetTransactionMaster(objGetCriteria)
                If Not dsm Is Nothing AndAlso dsm.Tables.Count > 0 Then
                    m.Tables.Add(dsm.Tables(0).Copy)
                End If
                dsd = OBJrp.GetTransactionDetail(objGetCriteria)
                If Not dsd Is Nothing AndAlso dsd.Tables.Count > 0 Then
                    m.Tables.Add(dsd.Tables(0).Copy)
                End If


        End Select

        ' The caller owns the returned DataSet, and its tables are copies independent of the fetch
        ' results.
        Return m
    End Function

    ''' <summary>
    ''' Supplies data to a report being designed. For the given document name it fetches data with
    ''' transaction number -1, names table 0 with the "_Detail" suffix and table 1 with
    ''' "_DetailDetail", binds them as the Construct methods do, and then adds a column for each
    ''' calculated field. The case labels are the document names used by the Construct methods, e.g.
    ''' "ShipList" rather than "SalesShipping".
    ''' </summary>
    Sub ReturnSourceForDocumentDesign(ByVal documentType As String, ByRef report As ReportDocument)
        ' A name that matches no case leaves this empty DataSet, which is still passed to
        ' RepopulateCalculatedFieldforDocDesign at the end.
        Dim dsTmp As New DataSet
        Select Case documentType
            Case "CashSales"
                ' Copy gives this method a DataSet of its own, schema and rows included, separate
                ' from the one GetTableForReportPreview built.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.CashSales, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        ' Names are set directly here instead of through
                        ' RenameReportDataToMatchDesignName, so table 1 gets "_DetailDetail" while
                        ' table 0 gets "_Detail".
                        dsTmp.Tables(0).TableName = "CashSales_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "CashSales_DetailDetail"
                        ' The detail band is bound to the DataTable, matching how the Construct
                        ' methods bind it at preview time.
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesOrder"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesOrder, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesOrder_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesOrder_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesPicking"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesPicking, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesPicking_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesPicking_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesPackingList"
                ' The label "SalesPackingList" maps to ReportTypeEnum.SalesPacking, as in
                ' ConstructSalesPackingReport.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesPacking, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesPackingList_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesPackingList_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "ShipList"
                ' The label "ShipList" maps to ReportTypeEnum.SalesShipping.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesShipping, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "ShipList_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "ShipList_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "DeliveryOrder"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.DeliveryOrder, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "DeliveryOrder_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "DeliveryOrder_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "Invoice"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.Invoice, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "Invoice_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "Invoice_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesReceivePayment"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesReceivePayment, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesReceivePayment_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesReceivePayment_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesQuotation"
                ' The label "SalesQuotation" maps to ReportTypeEnum.SalesQuote.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesQuote, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesQuotation_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesQuotation_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "SalesReturn"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.SalesReturn, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "SalesReturn_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "SalesReturn_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "PurchaseOrder"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.PurchaseOrder, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "PurchaseOrder_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "PurchaseOrder_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "GoodsReceiving"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.GoodsReceiving, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "GoodsReceiving_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "GoodsReceiving_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "PurchaseBill"
                ' Purchase bill design data comes from the same clsPurchaseBill fetch used for its
                ' preview.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.PurchaseBill, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "PurchaseBill_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "PurchaseBill_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "PurchasePayment"
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.PurchasePayment, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "PurchasePayment_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        dsTmp.Tables(1).TableName = "PurchasePayment_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

            Case "GoodsReturn"
                ' The last case; after the Select, the calculated-field columns are added to
                ' whichever tables were bound here.
                dsTmp = GetTableForReportPreview(DB_SETTING, clsPreviewSetting.ReportTypeEnum.GoodsReturn, -1).Copy
                If Not dsTmp Is Nothing Then

                    If dsTmp.Tables.Count > 0 Then
                        dsTmp.Tables(0).TableName = "GoodsReturn_Detail"
                        report.DataSource = dsTmp
                        report.DataMember = dsTmp.Tables(0).TableName
                    End If

                    If dsTmp.Tables.Count > 1 Then
                        ' Tables renamed and bound here are the ones
                        ' RepopulateCalculatedFieldforDocDesign extends with calculated-field
                        ' columns.
                        dsTmp.Tables(1).TableName = "GoodsReturn_DetailDetail"
                        report.DetailReport.DataSource = dsTmp.Tables(1)
                        report.DetailReport.DataMember = dsTmp.Tables(1).TableName
                    End If
                End If

        End Select

        'for repopulating calculated fields
        RepopulateCalculatedFieldforDocDesign(dsTmp, report)
    End Sub


End Class
