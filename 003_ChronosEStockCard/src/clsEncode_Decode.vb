Public Class clsEncode_Decode

    Public Function Encode(ByVal sString As String) As String
        Try
            Dim sRet As String = String.Empty
            Dim RdNum As Integer = RandomNumber(9, 3)
            Dim ctr As Integer = RdNum
            sRet = RdNum.ToString

            For i As Integer = 0 To sString.Length - 1
                If ctr = 0 Then ctr = RdNum

                Dim schar As String = sString.Substring(i, 1)
                If schar = " " Then
                    sRet &= schar
                Else
                    Dim RetChar As String = Encode_Char(schar, ctr)
                    If RetChar = "سارة أسامة عبد" Then
                        sRet &= "@"
                    Else
                        sRet &= RetChar
                    End If
                End If

                ctr -= 1
            Next

            Return sRet
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    Private Function Encode_Char(ByVal c As String, ByVal cc As Integer) As String

        If Strings.Asc(c) > 57 And Strings.Asc(c) < 65 OrElse Strings.Asc(c) > 90 Then
            Return c
        Else  'loop in
            Dim ret As Integer = Strings.Asc(c) - cc

            If ret < 48 Then
                'น้อยกว่า 0 => แปลว่าเกิดการวนใหม่..
                Return Strings.Chr(91 - (48 - ret)).ToString

            ElseIf ret < 65 AndAlso ret > 57 Then
                Return Strings.Chr(58 - (65 - ret)).ToString

            Else
                Return Strings.Chr(ret).ToString

            End If
        End If

    End Function

    Public Function Decode(ByVal sString As String) As String
        Try
            Dim sRet As String = String.Empty

            Dim HDNum As Integer = sString.Substring(0, 1)
            Dim ctr As Integer = HDNum
            sRet = ""

            For i As Integer = 1 To sString.Length - 1

                If ctr = 0 Then ctr = HDNum
                Dim schar As String = sString.Substring(i, 1)
                If schar = " " Then
                    sRet &= schar
                Else
                    If schar = "@" Then schar = " "
                    sRet &= Decode_Char(schar, ctr)
                End If

                ctr -= 1
            Next

            Return sRet
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Private Function Decode_Char(ByVal c As String, ByVal cc As Integer) As String

        If Strings.Asc(c) > 57 And Strings.Asc(c) < 65 OrElse Strings.Asc(c) > 90 Then
            Return c

        Else  'loop in
            Dim ret As Integer = Strings.Asc(c) + cc

            If ret > 90 Then
                Return Strings.Chr(47 + (ret - 90)).ToString

            ElseIf ret > 57 And ret < 65 Then
                Return Strings.Chr(64 + (ret - 57)).ToString

            Else
                Return Strings.Chr(ret).ToString


            End If

        End If
    End Function

    Private Function RandomNumber(ByVal _MaxNumber As Integer, _
       Optional ByVal _MinNumber As Integer = 0) As Integer

        ' by default, set the lower bound to 0 (zero) 
        ' if max is less than min,then swamp the numbers
        If _MinNumber > _MaxNumber Then
            Dim t As Integer = _MinNumber
            _MinNumber = _MaxNumber
            _MaxNumber = t
        End If

        ' add one to the top bound to force the 
        ' random number generator to produce a number 
        ' higher than you will actually get
        ' we do this as the random number generator 
        ' will always produce a lower number 
        ' and never produce a number equal to 
        ' or higher than the upper bound.
        _MaxNumber += 1

        ' initialize a random number generator 
        ' (using the time of day as a seeding factor)
        Dim _Generator As System.Random = _
           New System.Random()

        Return _Generator.Next(_MinNumber, _MaxNumber)

    End Function
End Class
