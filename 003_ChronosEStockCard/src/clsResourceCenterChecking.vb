' Reports whether an item code already appears in a company's resource transaction details,
' returning 1 if it does and 0 if not.
Imports System.Data.SqlClient

Public Class clsResourceCenterChecking


    Public Shared Function CheckItemDuringVoid(ItemCode As String, CompanyId As Integer, Dbset As DBsetting) As Integer
        ' Returns -1 when the item code is Nothing, or when the company id is 0 and no settings
        ' are given.
        If ItemCode Is Nothing OrElse (CompanyId = 0 AndAlso Dbset Is Nothing) Then
            Return -1
        End If
        Dim ItemUsed As Boolean = False
        Dim myCmd As New SqlCommand()
        Dim reader As SqlDataReader

        Dbset.OpenDB()

        myCmd.Connection = Dbset.DBConnection
        myCmd.CommandType = CommandType.Text
        myCmd.CommandText = "Select count(*) from tblResourceTransactionDetail where ItemCode = @ItemCode and CompanyId = " & CompanyId & " "
        ' The code is trimmed and upper-cased first, so " ab1 " is sent as "AB1".
        myCmd.Parameters.AddWithValue("@ItemCode", ItemCode.ToUpper.Trim)
        reader = myCmd.ExecuteReader



        ' A count query yields one row, so a single Read suffices.
        reader.Read()


        If reader.HasRows Then
            If Not reader.IsDBNull(0) Then
                If reader.GetInt32(0) > 0 Then
                    ItemUsed = True
                End If
            End If
        End If
        reader.Close()

        Return If(ItemUsed, 1, 0)
    End Function
End Class
