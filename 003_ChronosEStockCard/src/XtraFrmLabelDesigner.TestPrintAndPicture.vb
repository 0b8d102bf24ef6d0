' Supports test printing and picture editing for the label canvas in the label designer form. A
' test print collects the label name, operation and company into a print request, opens the
' database connection, passes the request to the label printing engine by name and then closes the
' connection. The Enter and Validated handlers on the paper orientation box share
' m_CurrentPaperOrientation, so Enter must run before Validated can tell whether the value
' changed. Load clears the change flag and may close the form under an edition lock. The picture
' buttons act only when the canvas selection is an image.
Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Xml.XPath

Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    Private m_FormID As String
    Private m_PaperOrientationChange As Boolean

    Private m_CurrentPaperOrientation As String


#Region "Print Label"

    ''' <summary>
    ''' Sends a real print rather than a preview, since PreviewOnly is False. The engine looks the
    ''' label up by its trimmed name for the logged-in company and operation. Only a Success status
    ''' gets a message; any other status ends without feedback.
    ''' </summary>
    Private Sub PrintTestLabel(ByVal c As Object, ByVal e As EventArgs)

        ' A canvas with no text boxes stops here, before any database work.
        If Me.PCanvasLabel.TextBoxes.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NOTHING_TO_PRINT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim lclsPrintLabel As clsLabelPrintingEngine
        Dim lclsLabelInfo As New clsPrintLabelInfo
        lclsLabelInfo.intCompanyID = gclsLogin.CompanyID
        lclsLabelInfo.PreviewOnly = False
        lclsLabelInfo.strLabelName = Me.txtLabelName.Text.Trim

        lclsLabelInfo.strOperation = Me.OperationLookupEdit.EditValue.ToString

        Dim lnvProductInfo As New System.Collections.Specialized.NameValueCollection
        For Each lPTextBox As PTextBox In Me.PCanvasLabel.TextBoxes
        Next
        lclsLabelInfo.PrintValue = lnvProductInfo

        lclsPrintLabel = New clsLabelPrintingEngine

        ' The connection stays open only for the engine call and is closed after it.
        gclsLogin.DBConnection.OpenDB()

        Dim lePrintStatus As clsLabelPrintingEngine.PrintStatus
        lePrintStatus = lclsPrintLabel.PrintLabelByName(gclsLogin.DBConnection, lclsLabelInfo)


        If lePrintStatus = clsLabelPrintingEngine.PrintStatus.Success Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        gclsLogin.DBConnection.CloseDB()

    End Sub


#End Region


    ''' <summary>
    ''' Compares the value on leaving with the value captured on Enter. For example, entering on
    ''' "Portrait" and leaving on "Landscape" sets the flag, while switching back to "Portrait"
    ''' before leaving does not. A Nothing or empty value never sets it. Nothing in this file sets
    ''' the flag back to False except Load.
    ''' </summary>
    Private Sub cmbPaperOrientation_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPaperOrientation.Validated
        If Not Me.cmbPaperOrientation.EditValue Is Nothing Then
            If Not Me.cmbPaperOrientation.EditValue.ToString = String.Empty Then
                If Not Me.m_CurrentPaperOrientation.Trim = Me.cmbPaperOrientation.EditValue.ToString.Trim Then
                    Me.m_PaperOrientationChange = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is stored as an empty string, so the Trim call in Validated always has a string to
    ''' work on.
    ''' </summary>
    Private Sub cmbPaperOrientation_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPaperOrientation.Enter
        If Not Me.cmbPaperOrientation.EditValue Is Nothing Then
            Me.m_CurrentPaperOrientation = Me.cmbPaperOrientation.EditValue.ToString
        Else
            Me.m_CurrentPaperOrientation = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' When the LabelDesignOnly1 lock is active, forms whose m_FormID matches either designer
    ''' resource ID show the lock message and close. Any other ID stays open.
    ''' </summary>
    Private Sub XtraFrmLabelDesigner_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.m_PaperOrientationChange = False
        If gclsLogin.EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.LabelDesignOnly1) Then
            If Me.m_FormID = My.Resources.strfrmLabelDesigner1.Trim OrElse Me.m_FormID = My.Resources.strfrmLabelDesigner2.Trim Then
                Call gclsLogin.EditionLimit.ShowEditionLockMsg(LookAndFeel)
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Other selection types, such as text boxes, are ignored.
    ''' </summary>
    Private Sub cmdSetPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetPicture.Click
        Select Case Me.PCanvasLabel.SelectedType
            Case PCanvas.SelectedTypeEnum.Image
                Call Me.HandlerForImageSetting()
        End Select
    End Sub

    ''' <summary>
    ''' Only an image selection has its picture cleared. The element itself stays on the canvas.
    ''' </summary>
    Private Sub cmdRemovePic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemovePic.Click
        Select Case Me.PCanvasLabel.SelectedType
            Case PCanvas.SelectedTypeEnum.Image
                TryCast(Me.PCanvasLabel.Selected, PPictureBox).ClearPicture()
        End Select
    End Sub
End Class
