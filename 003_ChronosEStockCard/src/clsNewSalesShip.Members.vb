''' <summary>
''' Names the shipping list's queries use and no piece declares: parameter size, the numbering of
''' a new shipping list, the revision update, the document relation table and the logged-in user.
''' </summary>
Partial Public Class clsNewSalesShip

    ''' <summary>Size of the text parameters.</summary>
    Private Const FieldLimit As Integer = 255

    Private Const CommitTran As String = "COMMIT TRAN"
    Private Const RollBackTran As String = "ROLLBACK TRAN"

    ''' <summary>A date inside SQL text, and the date part of a new number.</summary>
    Private Const DateFormatString As String = "yyyyMMdd"
    ''' <summary>Text in front of a new shipping number and the separator after it.</summary>
    Private Const CustomerGenerated As String = "SL"
    Private Const txtnoseparator As String = "-"
    ''' <summary>
    ''' How a new number ends: empty (sequence only), or TwoDigitsNo (separator and today's date).
    ''' </summary>
    Private Const YearNumDigitGenerated As String = ""
    Private Const TwoDigitsNo As String = "2"

    ''' <summary>
    ''' Target and assignments of the update of an existing revision (SaveMasterRev); it reads the
    ''' parameters SaveMasterRev adds.
    ''' </summary>
    Private Const strCommandCopyTable As String = "T0300_Job_MASTER_REL SET strRevisionNo = @strRevisionNo" & _
        ", strStatusCode = @strStatusCode, strModUser = @strModUser, dtModDate = @dtModDate, bMultipleCust = @bMultipleCust" & _
        ", strRemark = @strRemark, strCustomerCode = @strCustCode, strCustomerName = @strCustName, strTo = @strBillTo" & _
        ", strContact = @strContact, strFax = @strFaxNo, strTel = @strTelNo, strCustPONo = @strCustPoNo" & _
        ", strTermOfPayment = @strPayTerm, strSalesPerson = @strSalesRep, strCurrency = @strCurrencyCode, strShipTo = @strShipTo" & _
        ", Priority = @Priority, Ship_By = @Ship_By, bShipToSame = @bShipToSame, intCompanyID = @intCompanyID" & _
        ", strReserveCol1 = @strReserveCol1, strReserveCol2 = @strReserveCol2, strReserveCol3 = @strReserveCol3" & _
        ", strReserveCol4 = @strReserveCol4, strReserveCol5 = @strReserveCol5, strReserveCol6 = @strReserveCol6" & _
        ", strReserveCol7 = @strReserveCol7, strReserveCol8 = @strReserveCol8, dtReserveCol9 = @dtReserveCol9" & _
        ", dtReserveCol10 = @dtReserveCol10, dblReservecol11 = @dblReserveCol11, dblReservecol12 = @dblReserveCol12" & _
        ", dblReservecol13 = @dblReserveCol13, dblReservecol14 = @dblReserveCol14, strReserveCol15 = @strReserveCol15" & _
        " WHERE intRevTxnNo = @intRevTxnNo"

    ''' <summary>Which sales document was converted into which (SaveSalesRelations).</summary>
    Private Const sta_CommandRelTable As String = "T0100_SO_RELATION"
    Private Const sta_TableCol_FromTxnNo As String = "strFromTxnNo"
    Private Const sta_TableCol_FromRevNo As String = "intFromRevNo"
    Private Const sta_TableCol_FromType As String = "strFromType"
    Private Const sta_TableCol_ToTxnNo As String = "strToTxnNo"
    Private Const sta_TableCol_ToRevNo As String = "intToRevNo"
    Private Const sta_TableCol_ToType As String = "strToType"
    Private Const sta_TableCol_CompanyID As String = "intCompanyID"

    ''' <summary>The logged-in user who saves.</summary>
    Private ReadOnly Property dbUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The text with each quote doubled, for use inside an SQL string literal.</summary>
    Private Shared Function strFixString(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

End Class
