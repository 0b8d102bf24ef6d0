Namespace Global.Chronos.Resource

    ''' <summary>Messages the supplier payment screen shows by their codes.</summary>
    Public Enum MsgCode
        Msg_COM_SupplierNK
        Msg_COM_NoPrivilege
        Msg_COM_PreviewErr
        Msg_Purchase_NoBill
        Msg_Purchase_PaymentAmountNK
    End Enum

    ''' <summary>
    ''' The program's messages by code: the resource of the code's name, or the name itself when
    ''' the resources hold no text for it.
    ''' </summary>
    Public NotInheritable Class SystemTable

        Private Sub New()
        End Sub

        Public Shared Function GetString(ByVal code As MsgCode) As String
            Dim name As String = code.ToString
            Return If(Chronos.EStockCard.My.Resources.ResourceManager.GetString(name), name)
        End Function

    End Class

End Namespace
