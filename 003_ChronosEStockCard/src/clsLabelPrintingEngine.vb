' Looks up a stored label layout for a company and operation, points a PrintDocument at the label
' printer and draws the layout's picture and text fields when a page prints. PrintLabelByName and
' PreviewLabelByName fill a clsPrintLabelInfo with the layout rows and the printer settings taken
' from the first row, store it in mPrintLabelInfo and attach PrintPage to the shared PrintDoc.
' PrintLabelByName then prints at once unless PreviewOnly is set, while PreviewLabelByName only
' hands the document back through PreviewDoc. PrintPage reads everything from mPrintLabelInfo, so
' one of those methods must run before the document prints. Outcomes come back as PrintStatus
' codes, and only a Win32Exception around attaching and printing is caught.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO


Public Class clsLabelPrintingEngine
    ''' <summary>
    ''' Status codes returned by both lookup methods. RPCServerNotOn is returned for any
    ''' Win32Exception raised while attaching the handler or printing, whatever its cause.
    ''' </summary>
    Enum PrintStatus
        Success = 0
        PrinterNotFound = 1
        InvalidPrinter = 2
        DefaultPrinterNotFound = 3
        RPCServerNotOn = 4
        PrintLabelInfoIsEmpty = 5
        NoRelationForLabel = 6
        InvalidLabelName = 7
        PrintValueListIsEmpty = 8
        LabelFormatRecordEmpty = 9
    End Enum
    ''' <summary>
    ''' The request last passed to either lookup method; PrintPage draws from it, so a later call
    ''' changes what a document handed out earlier will draw.
    ''' </summary>
    Private mPrintLabelInfo As clsPrintLabelInfo

    ''' <summary>
    ''' One document per engine instance, reused by every call and handed to callers as PreviewDoc.
    ''' </summary>
    Private PrintDoc As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Assigned as the print controller only when no printer name is known and the default printer
    ''' is used.
    ''' </summary>
    Private ppc As New System.Drawing.Printing.StandardPrintController

    ''' <summary>
    ''' With PreviewOnly off, the label name is resolved, checked and loaded from the database
    ''' before printing; with PreviewOnly on, the database is skipped, so the caller must already
    ''' have filled LabelFormat and the BarCodePrinter fields.
    ''' </summary>
    Public Function PrintLabelByName(ByRef dbset As DBsetting, ByRef PrintLabelInfo As clsPrintLabelInfo) As PrintStatus
        If PrintLabelInfo Is Nothing Then
            Return PrintStatus.PrintLabelInfoIsEmpty
        End If
        If Not PrintLabelInfo.PreviewOnly Then
            Dim cmd As New SqlCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = dbset.DBConnection
            Dim strLabelName As String = String.Empty

            ' A blank label name is looked up from the company's printer configuration for this
            ' operation, and only the first row read counts.
            If PrintLabelInfo.strLabelName.Trim = String.Empty Then
                cmd.CommandText = "Select strlabelname from tblLabelPrinterConfig where intCompanyID=@intCompanyID And strOperation=@strOperation"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@intCompanyID", PrintLabelInfo.intCompanyID)
                cmd.Parameters.AddWithValue("@strOperation", If(PrintLabelInfo.strOperation, String.Empty))
                Dim sdr As SqlDataReader
                sdr = cmd.ExecuteReader()
                sdr.Read()
                ' No row, or a NULL name in that row, means no label is linked to the operation.
                If sdr.HasRows AndAlso Not sdr.IsDBNull(0) Then
                    strLabelName = sdr.GetString(0)
                Else
                    sdr.Close()
                    cmd.Dispose()
                    Return PrintStatus.NoRelationForLabel
                End If
                sdr.Close()
            Else
                strLabelName = PrintLabelInfo.strLabelName
            End If

            ' Existence check: both sides are upper-cased so the name matches regardless of case;
            ' only whether a row comes back matters, and unlike the layout query below it does not
            ' filter by operation, so a name can pass here and still end with
            ' LabelFormatRecordEmpty.
            cmd.CommandText = "Select intEPC From tblLabelFormat WHERE Upper(strLabelName)=@strLabelName And intCompanyID=@intCompanyID"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@strLabelName", strLabelName.ToUpper)
            cmd.Parameters.AddWithValue("@intCompanyID", PrintLabelInfo.intCompanyID)
            Dim strdr As SqlDataReader
            strdr = cmd.ExecuteReader()
            strdr.Read()
            If Not strdr.HasRows Then
                'Form name not found, so can not get any report.
                strdr.Close()
                cmd.Dispose()
                Return PrintStatus.InvalidLabelName
            End If
            strdr.Close()

            ' Only this path requires values; PrintPage looks each TEXT row up in PrintValue.
            If PrintLabelInfo.PrintValue.Count = 0 Then
                cmd.Dispose()
                Return PrintStatus.PrintValueListIsEmpty
            End If

            Dim ds As New DataSet
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            ' The adapter reuses cmd, so its parameters are cleared and re-added; Order By
            ' intPriority fixes the order in which PrintPage draws the TEXT rows.
            da.SelectCommand.CommandText = "Select strLabelType,strLabelText,intPositionX,intPositionY,strFont_Name,intFont_Size,bolBold,strUnderLine,intLeftChar,bolShowBorder,strPrintBarCodeValue,isnull(lngEPDID,0) as lngEPDID,strPrinterName,bolPrinterLandscape,strPrinterPaper,intPrinterPaperHeight,intPrinterPaperWidth From tblLabelFormat WHERE Upper(strLabelName)=@strLabelName And intCompanyID=@intCompanyID And strOperation=@strOperation Order By intPriority"
            da.SelectCommand.Parameters.Clear()
            da.SelectCommand.Parameters.AddWithValue("@strLabelName", strLabelName.ToUpper.Trim)
            da.SelectCommand.Parameters.AddWithValue("@intCompanyID", PrintLabelInfo.intCompanyID)
            da.SelectCommand.Parameters.AddWithValue("@strOperation", If(PrintLabelInfo.strOperation, String.Empty))
            da.Fill(ds, "Report")
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count = 0 Then
                da.Dispose()
                cmd.Dispose()
                Return PrintStatus.LabelFormatRecordEmpty
            End If
            ' The copy keeps the layout in the request after ds is disposed below.
            PrintLabelInfo.LabelFormat = ds.Copy
            ' A non-blank workstation printer overrides the printer stored with the label; IIf
            ' evaluates both arguments, so row 0's strPrinterName is read either way.
            PrintLabelInfo.BarCodePrinterName = IIf(gsStockCardFormType.Trim = String.Empty, ds.Tables(0).Rows(0).Item("strPrinterName").ToString(), gsStockCardFormType).ToString
            ' Orientation, paper and size come only from the first row, the one with the lowest
            ' intPriority.
            PrintLabelInfo.BarCodePrinterLandscape = ds.Tables(0).Rows(0).Item("bolPrinterLandscape").ToString
            PrintLabelInfo.BarCodePrinterPaper = ds.Tables(0).Rows(0).Item("strPrinterPaper").ToString
            PrintLabelInfo.BarCodePrinterPaperHeight = CInt(ds.Tables(0).Rows(0).Item("intPrinterPaperHeight"))
            PrintLabelInfo.BarCodePrinterPaperWidth = CInt(ds.Tables(0).Rows(0).Item("intPrinterPaperWidth"))

            da.Dispose()
            cmd.Dispose()
            ds.Dispose()
        End If

        Dim objPrinterSettings As PrinterSettings

        ' With no printer installed, nothing is configured and PrinterNotFound is returned.
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            Return PrintStatus.PrinterNotFound
        End If
        objPrinterSettings = New PrinterSettings()

        ' A named printer is applied and validated; with no name, the new settings keep the system
        ' default printer.
        If PrintLabelInfo.BarCodePrinterName.Trim <> String.Empty Then
            objPrinterSettings.PrinterName = PrintLabelInfo.BarCodePrinterName
            ' Paper is matched by name ignoring case and surrounding spaces; the first match wins,
            ' and with no match the printer's default size stays.
            For Each size As Drawing.Printing.PaperSize In objPrinterSettings.PaperSizes
                If size.PaperName.Trim.ToUpper.Equals(PrintLabelInfo.BarCodePrinterPaper.Trim.ToUpper) Then
                    objPrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next
            ' Any value other than PORTRAIT, after trimming and ignoring case, selects landscape,
            ' including an empty string.
            If Not PrintLabelInfo.BarCodePrinterLandscape.Trim.ToUpper.Equals("PORTRAIT") Then
                objPrinterSettings.DefaultPageSettings.Landscape = True
            Else
                objPrinterSettings.DefaultPageSettings.Landscape = False
            End If
            PrintDoc.PrinterSettings = objPrinterSettings

            ' IsValid is false when the named printer is not installed, for example a name typed
            ' differently from the installed printer.
            If Not PrintDoc.PrinterSettings.IsValid Then
                Return PrintStatus.InvalidPrinter
            End If
            ' Set before the handler is attached so PrintPage draws this request.
            mPrintLabelInfo = PrintLabelInfo
            Try
                AddHandler PrintDoc.PrintPage, AddressOf PrintPage
                ' In preview the configured document is returned unprinted for the caller to show.
                If PrintLabelInfo.PreviewOnly Then
                    PrintLabelInfo.PreviewDoc = PrintDoc
                    Return PrintStatus.Success
                End If
                PrintDoc.Print()
                Return PrintStatus.Success
            Catch ex As System.ComponentModel.Win32Exception
                Return PrintStatus.RPCServerNotOn
            End Try
        Else
            ' Default-printer branch: this request is used as is and no validity check is made.
            mPrintLabelInfo = PrintLabelInfo
            PrintDoc.PrintController = ppc
            For Each size As Drawing.Printing.PaperSize In objPrinterSettings.PaperSizes
                If size.PaperName.Trim.ToUpper.Equals(PrintLabelInfo.BarCodePrinterPaper.Trim.ToUpper) Then
                    objPrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next
            If Not PrintLabelInfo.BarCodePrinterLandscape.Trim.ToUpper.Equals("PORTRAIT") Then
                objPrinterSettings.DefaultPageSettings.Landscape = True
            Else
                objPrinterSettings.DefaultPageSettings.Landscape = False
            End If
            PrintDoc.PrinterSettings = objPrinterSettings
            Try
                AddHandler PrintDoc.PrintPage, AddressOf PrintPage
                If PrintLabelInfo.PreviewOnly Then
                    PrintLabelInfo.PreviewDoc = PrintDoc
                Else
                    PrintDoc.Print()
                End If
                Return PrintStatus.Success
            Catch ex As System.ComponentModel.Win32Exception
                Return PrintStatus.RPCServerNotOn
            End Try
        End If
    End Function

    ''' <summary>
    ''' Unlike PrintLabelByName, always queries the layout, uses strLabelName exactly as given with
    ''' no configuration lookup, existence check or PrintValue check, and never prints.
    ''' </summary>
    Public Function PreviewLabelByName(ByRef dbset As DBsetting, ByRef PrintLabelInfo As clsPrintLabelInfo) As PrintStatus
        If PrintLabelInfo Is Nothing Then
            Return PrintStatus.PrintLabelInfoIsEmpty
        End If
        Dim cmd As New SqlCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dbset.DBConnection

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        da.SelectCommand = cmd
        da.SelectCommand.CommandText = "Select strLabelType,strLabelText,intPositionX,intPositionY,strFont_Name,intFont_Size,bolBold,strUnderLine,intLeftChar,bolShowBorder,strPrintBarCodeValue,isnull(lngEPDID,0) as lngEPDID,strPrinterName,bolPrinterLandscape,strPrinterPaper,intPrinterPaperHeight,intPrinterPaperWidth From tblLabelFormat WHERE Upper(strLabelName)=@strLabelName And intCompanyID=@intCompanyID And strOperation=@strOperation Order By intPriority"
        da.SelectCommand.Parameters.Clear()
        ' A blank name is not resolved here, so it only matches layout rows whose name is blank.
        da.SelectCommand.Parameters.AddWithValue("@strLabelName", PrintLabelInfo.strLabelName.ToUpper.Trim)
        da.SelectCommand.Parameters.AddWithValue("@intCompanyID", PrintLabelInfo.intCompanyID)
        da.SelectCommand.Parameters.AddWithValue("@strOperation", If(PrintLabelInfo.strOperation, String.Empty))
        da.Fill(ds, "Report")
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count = 0 Then
            da.Dispose()
            cmd.Dispose()
            Return PrintStatus.LabelFormatRecordEmpty
        End If
        PrintLabelInfo.LabelFormat = ds.Copy
        PrintLabelInfo.BarCodePrinterName = IIf(gsStockCardFormType.Trim = String.Empty, ds.Tables(0).Rows(0).Item("strPrinterName").ToString(), gsStockCardFormType).ToString
        PrintLabelInfo.BarCodePrinterLandscape = ds.Tables(0).Rows(0).Item("bolPrinterLandscape").ToString
        PrintLabelInfo.BarCodePrinterPaper = ds.Tables(0).Rows(0).Item("strPrinterPaper").ToString
        PrintLabelInfo.BarCodePrinterPaperHeight = CInt(ds.Tables(0).Rows(0).Item("intPrinterPaperHeight"))
        PrintLabelInfo.BarCodePrinterPaperWidth = CInt(ds.Tables(0).Rows(0).Item("intPrinterPaperWidth"))

        da.Dispose()
        cmd.Dispose()
        ds.Dispose()

        Dim objPrinterSettings As PrinterSettings
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            Return PrintStatus.PrinterNotFound
        End If
        objPrinterSettings = New PrinterSettings()
        If PrintLabelInfo.BarCodePrinterName.Trim <> String.Empty Then
            objPrinterSettings.PrinterName = PrintLabelInfo.BarCodePrinterName
            For Each size As Drawing.Printing.PaperSize In objPrinterSettings.PaperSizes
                If size.PaperName.Trim.ToUpper.Equals(PrintLabelInfo.BarCodePrinterPaper.Trim.ToUpper) Then
                    objPrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            If Not PrintLabelInfo.BarCodePrinterLandscape.Trim.ToUpper.Equals("PORTRAIT") Then
                objPrinterSettings.DefaultPageSettings.Landscape = True
            Else
                objPrinterSettings.DefaultPageSettings.Landscape = False
            End If
            PrintDoc.PrinterSettings = objPrinterSettings

            ' As in PrintLabelByName, an uninstalled named printer gives InvalidPrinter; the
            ' default-printer branch below has no such check.
            If Not PrintDoc.PrinterSettings.IsValid Then
                Return PrintStatus.InvalidPrinter
            End If
            mPrintLabelInfo = PrintLabelInfo
            Try
                AddHandler PrintDoc.PrintPage, AddressOf PrintPage
                PrintLabelInfo.PreviewDoc = PrintDoc

                Return PrintStatus.Success
            Catch ex As System.ComponentModel.Win32Exception
                Return PrintStatus.RPCServerNotOn
            End Try
        Else
            ' Default-printer branch: the document is handed back with no validity check.
            mPrintLabelInfo = PrintLabelInfo
            PrintDoc.PrintController = ppc
            For Each size As Drawing.Printing.PaperSize In objPrinterSettings.PaperSizes
                If size.PaperName.Trim.ToUpper.Equals(PrintLabelInfo.BarCodePrinterPaper.Trim.ToUpper) Then
                    objPrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next
            If Not PrintLabelInfo.BarCodePrinterLandscape.Trim.ToUpper.Equals("PORTRAIT") Then
                objPrinterSettings.DefaultPageSettings.Landscape = True
            Else
                objPrinterSettings.DefaultPageSettings.Landscape = False
            End If
            Try
                AddHandler PrintDoc.PrintPage, AddressOf PrintPage
                PrintLabelInfo.PreviewDoc = PrintDoc
                Return PrintStatus.Success
            Catch ex As System.ComponentModel.Win32Exception
                Return PrintStatus.RPCServerNotOn
            End Try
        End If

    End Function

    ''' <summary>
    ''' Draws one page: first the picture, then every TEXT row in intPriority order; with no request
    ''' or layout it draws nothing.
    ''' </summary>
    Public Sub PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs)
        If mPrintLabelInfo Is Nothing Then
            Exit Sub
        End If
        If mPrintLabelInfo.LabelFormat Is Nothing Then
            Exit Sub
        End If
        ' A caller-supplied PreviewImage replaces the stored picture and is drawn at PreviewImageX
        ' and PreviewImagey.
        If mPrintLabelInfo.PreviewImage Is Nothing Then
            ' Only the first PICTURE row is used.
            Dim dr() As DataRow = mPrintLabelInfo.LabelFormat.Tables(0).Select("strLabelType='PICTURE'")
            If dr.Length > 0 Then
                ' The query turns a NULL lngEPDID into 0, for which fromDBContent returns Nothing,
                ' so no picture is drawn.
                Dim lngEPDID As Long = CLng(dr(0)("lngEPDID"))
                Dim inputimage As Byte() = fromDBContent(lngEPDID)
                If inputimage IsNot Nothing Then
                    Dim mstream As New System.IO.MemoryStream(inputimage)
                    Dim img As Image = Image.FromStream(mstream)
                    ' The picture is drawn at its native size, with its top-left corner at the
                    ' row's position.
                    e.Graphics.DrawImage(img, CInt(dr(0)("intPositionX")), CInt(dr(0)("intPositionY")))
                End If
            End If
        Else
            e.Graphics.DrawImage(mPrintLabelInfo.PreviewImage, mPrintLabelInfo.PreviewImageX, mPrintLabelInfo.PreviewImagey)
        End If

        Dim strLabeltext As String = String.Empty
        Dim objEncoder As New IDAutomationEncoder
        For Each row As DataRow In mPrintLabelInfo.LabelFormat.Tables(0).Select("strLabelType='TEXT'")
            strLabeltext = String.Empty
            Select Case row("strLabelType").ToString
                Case "TEXT"
                    Dim positionX, positionY, fontSize, left_CHAR As Integer
                    ' Blank numeric fields stay 0: position at the page origin, no truncation.
                    If row("intPositionX").ToString.Trim <> String.Empty Then
                        positionX = CInt(row("intPositionX").ToString)
                    End If
                    If row("intPositionY").ToString.Trim <> String.Empty Then
                        positionY = CInt(row("intPositionY").ToString)
                    End If
                    If row("intFont_Size").ToString.Trim <> String.Empty Then
                        fontSize = CInt(row("intFont_Size").ToString.Trim)
                    End If
                    If row("intLeftChar").ToString.Trim <> String.Empty Then
                        left_CHAR = CInt(row("intLeftChar").ToString)
                    End If

                    ' A strPrintBarCodeValue of 2 prints strLabelText as fixed text; otherwise
                    ' strLabelText is a key into PrintValue, e.g. key ItemCode with
                    ' PrintValue("ItemCode") = "A100" prints A100.
                    If row("strPrintBarCodeValue").ToString.Trim = "2" Then
                        strLabeltext = row("strLabelText").ToString
                    Else
                        If mPrintLabelInfo.PrintValue IsNot Nothing AndAlso mPrintLabelInfo.PrintValue.Count > 0 Then
                            ' NameValueCollection.Get returns Nothing for a missing key.
                            strLabeltext = mPrintLabelInfo.PrintValue.Get(row("strLabelText").ToString.Trim)
                        End If
                        ' A missing or blank value shows the key itself as a placeholder in
                        ' preview, but prints blank otherwise.
                        If strLabeltext Is Nothing OrElse strLabeltext.Trim = String.Empty Then
                            If mPrintLabelInfo.PreviewOnly Then
                                strLabeltext = row("strLabelText").ToString
                            End If
                        End If
                    End If
                    If strLabeltext Is Nothing Then
                        strLabeltext = String.Empty
                    End If
                    Dim bolBold As Boolean
                    If row("bolBold").ToString.Trim <> String.Empty Then
                        bolBold = CBool(row("bolBold"))
                    End If
                    ' intLeftChar keeps only the leading characters: 4 turns A10055 into A100.
                    If left_CHAR > 0 Then
                        strLabeltext = Left(strLabeltext, left_CHAR)
                    End If
                    Dim strPositionMethod As String

                    ' strUnderLine holds the text direction: 90 draws horizontally, and anything
                    ' else, including the blank default 0, draws vertically.
                    If row("strUnderLine").ToString.Trim <> String.Empty Then
                        strPositionMethod = row("strUnderLine").ToString.Trim
                    Else
                        strPositionMethod = "0"
                    End If

                    ' Bold rows with text are passed through the encoder's Code128 and drawn in
                    ' the row's font as a barcode; no bold style is applied, and bold rows with
                    ' blank text fall to the plain branch.
                    If bolBold AndAlso strLabeltext.Trim <> String.Empty Then
                        Dim objFont As New Font(New FontFamily(row("strFont_Name").ToString), fontSize)

                        If strPositionMethod = "90" Then
                            e.Graphics.DrawString(objEncoder.Code128(strLabeltext, True), objFont, Brushes.Black, positionX, positionY)
                        Else
                            e.Graphics.DrawString(objEncoder.Code128(strLabeltext, True), objFont, Brushes.Black, positionX, positionY, New StringFormat(StringFormatFlags.DirectionVertical))
                        End If
                    Else

                        Dim objFont As New Font(New FontFamily(row("strFont_Name").ToString), fontSize, FontStyle.Regular)
                        If strPositionMethod = "90" Then
                            e.Graphics.DrawString(strLabeltext, objFont, Brushes.Black, positionX, positionY)
                        Else

                            e.Graphics.DrawString(strLabeltext, objFont, Brushes.Black, positionX, positionY, New StringFormat(StringFormatFlags.DirectionVertical))
                        End If
                    End If
                Case "RULER"
            End Select
        Next

    End Sub

    ''' <summary>
    ''' The label printer set for this workstation (setting overbarprinter); when set it prints
    ''' every label instead of the printer stored with the label.
    ''' </summary>
    Private ReadOnly Property gsStockCardFormType As String
        Get
            ' An unset workstation printer reads as empty, so callers can Trim the result without
            ' a null check.
            Return If(g_overbarprinter, String.Empty)
        End Get
    End Property

    ''' <summary>The picture stored under this number (the label designer's BlobStore), or Nothing.</summary>
    Private Function fromDBContent(ByVal id As Long) As Byte()
        ' Id 0 means no picture and skips the blob lookup.
        If id = 0 Then Return Nothing
        Return BlobStore.GetBlobData(g_DbConnection, id)
    End Function

End Class
''' <summary>
''' Carries a print request in and the loaded layout and printer settings back out; the engine
''' writes several fields into it.
''' </summary>
Public Class clsPrintLabelInfo
    ''' <summary>
    ''' Keys are the strLabelText values of the layout's TEXT rows.
    ''' </summary>
    Public PrintValue As New System.Collections.Specialized.NameValueCollection
    Public intCompanyID As Integer
    Public strLabelName As String = String.Empty
    ''' <summary>
    ''' Used as strOperation in both the configuration and layout queries; a Nothing value is sent
    ''' as an empty string.
    ''' </summary>
    Public strOperation As String = "SO"
    Public BarCodePrinterName As String = String.Empty
    ''' <summary>
    ''' Filled from the layout's first row by the lookup methods; when PrintLabelByName runs with
    ''' PreviewOnly on, the caller must set these.
    ''' </summary>
    Public BarCodePrinterLandscape As String
    Public BarCodePrinterPaper As String
    Public BarCodePrinterPaperWidth As Integer
    Public BarCodePrinterPaperHeight As Integer
    Public LabelFormat As DataSet
    ''' <summary>
    ''' When set, PrintLabelByName skips the database, returns the document unprinted and PrintPage
    ''' shows field keys in place of missing values.
    ''' </summary>
    Public PreviewOnly As Boolean = False
    ''' <summary>
    ''' Replaced by the engine's shared PrintDoc when a lookup succeeds.
    ''' </summary>
    Public PreviewDoc As New Drawing.Printing.PrintDocument
    ''' <summary>
    ''' When set, drawn in place of the picture stored with the layout.
    ''' </summary>
    Public PreviewImage As Drawing.Image
    Public PreviewImageX As Single
    Public PreviewImagey As Single
End Class
