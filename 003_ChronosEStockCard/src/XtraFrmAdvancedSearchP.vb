' Shows a modal dialog for entering purchase search criteria and writes them back into the
' caller's clsResultAdvancedSearchPurchase object. ShowAdvancdSearch hands that object to a new
' form. The Load handler clears every field, fills the supplier lookup, then copies the passed-in
' PO number and supplier code back in. OK runs VerifyInput and, only if it returns 0, copies every
' field into the object and sets Canceled to False; Cancel sets Canceled to True. The caller reads
' results from the same object it passed in, since no new instance is created.
Imports DevExpress.XtraEditors
Partial Public Class XtraFrmAdvancedSearchP
    Dim m_CriteriaInfo As clsResultAdvancedSearchPurchase = Nothing
    ''' <summary>
    ''' Handed to PopulateSupplierLookup together with the supplier lookup control.
    ''' </summary>
    Dim objNw As DataSet = Nothing

    Public Shared Function ShowAdvancdSearch(ByVal SearchInfo As clsResultAdvancedSearchPurchase) As clsResultAdvancedSearchPurchase
        Dim objFrmAdvancdSearchP As XtraFrmAdvancedSearchP = New XtraFrmAdvancedSearchP
        objFrmAdvancdSearchP.m_CriteriaInfo = SearchInfo
        objFrmAdvancdSearchP.StartPosition = FormStartPosition.CenterScreen
        objFrmAdvancdSearchP.ShowDialog()
        objFrmAdvancdSearchP.Dispose()
        ' The field still holds the object given in SearchInfo, now updated by OK or Cancel;
        ' closing the window any other way leaves Canceled as it was.
        Return objFrmAdvancdSearchP.m_CriteriaInfo
    End Function
   
    Private Sub frmAdvancedSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ClearTxn()
        BindLookupToGrid()
        ' Runs after ClearTxn so the passed-in PO number and supplier code are not wiped by the
        ' clearing.
        PopulatePassInInfo()
    End Sub
    Protected Sub PopulatePassInInfo()
        If m_CriteriaInfo IsNot Nothing Then
            txtPoNo.Text = m_CriteriaInfo.PONO
            glkSupplier.EditValue = m_CriteriaInfo.SupplierCode
        End If

    End Sub
    Protected Sub BindLookupToGrid()


            Call ResourceCommon.PopulateSupplierLookup(g_DBsetting, ePDA_CM.CurrentLanguage, glkSupplier, objNw, False)


    End Sub

    Protected Sub ClearTxn()
        ' Clear all criteria data
        dtDateFrom.EditValue = Nothing
        dtDateTo.EditValue = Nothing
        txtPoNo.Text = String.Empty
        glkSupplier.EditValue = Nothing
        txtSuppName.Text = String.Empty
        txtCreatorUser.Text = String.Empty
        txtModUser.Text = String.Empty
    End Sub
   
    ''' <summary>
    ''' Returns 0 when the input is acceptable and -1 after showing an error message.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim iReturn As Integer = 0

        ' Date checks apply only when at least one date is set; with both left empty the method
        ' returns 0.
        If (IsNothing(dtDateFrom.EditValue) = False) Or (IsNothing(dtDateTo.EditValue) = False) Then
            '1. Able only select "Date From" checking 
            '2. Able only select "Date To" which will start from checking
            If IsNothing(dtDateFrom.EditValue) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_262_DateFromNotFilled, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtDateFrom.Focus()
                Return (-1)

            ElseIf IsNothing(dtDateTo.EditValue) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_261_DateToNotFilled, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtDateTo.Focus()
                Return (-1)
            End If

            ' Equal dates pass; for example From on the 10th and To on the 3rd shows the error and
            ' returns -1.
            If dtDateFrom.DateTime > dtDateTo.DateTime Then
                ' Date from more then Date to is not allow.
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_70_dateTO_less_dataFrom, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return (-1)
            End If
        End If

        Return iReturn
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Only Canceled changes here, so the criteria values passed in stay in the object.
        m_CriteriaInfo.Canceled = True
        Me.Close()
    End Sub

    Private Sub cmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOkay.Click

        'check input for the correct format of entering data
        If VerifyInput() < 0 Then Exit Sub

        ' Reached only when VerifyInput returned 0; on -1 the form stays open and the object is
        ' left untouched.
        m_CriteriaInfo.PONO = GetString(txtPoNo.EditValue)

        m_CriteriaInfo.TxnFromDate = dtDateFrom.DateTime
        m_CriteriaInfo.TxnToDate = dtDateTo.DateTime

        m_CriteriaInfo.SupplierCode = GetString(glkSupplier.EditValue)
        m_CriteriaInfo.SupplierName = GetString(txtSuppName.EditValue)

        m_CriteriaInfo.ModifiedUser = GetString(txtModUser.EditValue)

        m_CriteriaInfo.Canceled = False
        m_CriteriaInfo.CreatorUser = GetString(txtCreatorUser.EditValue)

        ' Close the window
        Me.Close()


    End Sub

End Class
