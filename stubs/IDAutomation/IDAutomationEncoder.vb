' Stand-in for the IDAutomation barcode font encoder (class IDAutomationEncoder) as the label
' printing calls it: Code128(text, applyTilde) gives the characters that, drawn in a Code 128
' barcode font, make the barcode. Written from the public description of Code 128: start
' character, data in code sets A/B/C (runs of digits packed in pairs in set C), modulo-103 check
' character, stop character. Font positions: value 0 is character 194, values 1-94 are 33-126,
' values 95-106 are 195-206 (start A/B/C = 203/204/205, stop = 206).

''' <summary>Encodes text for barcode fonts.</summary>
Public Class IDAutomationEncoder

    Private Const FNC1 As Integer = -1
    Private Const CodeC As Integer = 99, CodeB As Integer = 100, CodeA As Integer = 101
    Private Const StartA As Integer = 103, StartB As Integer = 104, StartC As Integer = 105, StopValue As Integer = 106

    ''' <summary>
    ''' Code 128 (code sets chosen automatically) with its check character. With applyTilde, "~ddd"
    ''' stands for the character with code ddd, and character 202 (or ~202) for FNC1.
    ''' </summary>
    Public Function Code128(dataToEncode As String, applyTilde As Boolean) As String
        Dim input As List(Of Integer) = ReadInput(If(dataToEncode, ""), applyTilde)
        Dim values As New List(Of Integer)
        Dim codeSet As Integer
        If DigitRun(input, 0) >= 4 OrElse (input.Count = 2 AndAlso DigitRun(input, 0) = 2) Then
            codeSet = StartC
        Else
            codeSet = If(NeedsSetA(input, 0), StartA, StartB)
        End If
        values.Add(codeSet)
        Dim i As Integer = 0
        Do While i < input.Count
            Dim c As Integer = input(i)
            If codeSet = StartC Then
                If c = FNC1 Then
                    values.Add(102) : i += 1
                ElseIf DigitRun(input, i) >= 2 Then
                    values.Add((c - 48) * 10 + (input(i + 1) - 48)) : i += 2
                Else
                    codeSet = If(NeedsSetA(input, i), StartA, StartB)
                    values.Add(If(codeSet = StartA, CodeA, CodeB))
                End If
                Continue Do
            End If
            Dim run As Integer = DigitRun(input, i)
            If run >= 4 AndAlso (i + run = input.Count OrElse run >= 6) Then
                ' An odd run keeps its first digit in this set so the rest pack into pairs.
                If run Mod 2 = 1 Then values.Add(c - 32) : i += 1
                codeSet = StartC
                values.Add(CodeC)
                Continue Do
            End If
            If c = FNC1 Then values.Add(102) : i += 1 : Continue Do
            Dim extended As Boolean = c > 127
            Dim ch As Integer = If(extended, c - 128, c)
            ' Control characters need set A, lower case needs set B.
            If ch < 32 AndAlso codeSet = StartB Then codeSet = StartA : values.Add(CodeA)
            If ch >= 96 AndAlso codeSet = StartA Then codeSet = StartB : values.Add(CodeB)
            If extended Then values.Add(If(codeSet = StartA, CodeA, CodeB)) ' FNC4: the next character + 128
            values.Add(If(ch < 32, ch + 64, ch - 32))
            i += 1
        Loop
        Dim sum As Integer = values(0)
        For p As Integer = 1 To values.Count - 1
            sum += p * values(p)
        Next
        values.Add(sum Mod 103)
        values.Add(StopValue)
        Dim result As New Text.StringBuilder
        For Each v As Integer In values
            result.Append(ChrW(If(v = 0, 194, If(v <= 94, v + 32, v + 100))))
        Next
        Return result.ToString()
    End Function

    Private Shared Function ReadInput(text As String, applyTilde As Boolean) As List(Of Integer)
        Dim input As New List(Of Integer)
        Dim i As Integer = 0
        Do While i < text.Length
            Dim c As Integer = AscW(text(i))
            If applyTilde AndAlso c = AscW("~"c) AndAlso i + 3 < text.Length _
               AndAlso Char.IsDigit(text(i + 1)) AndAlso Char.IsDigit(text(i + 2)) AndAlso Char.IsDigit(text(i + 3)) Then
                c = CInt(text.Substring(i + 1, 3))
                i += 3
            End If
            input.Add(If(applyTilde AndAlso c = 202, FNC1, c))
            i += 1
        Loop
        Return input
    End Function

    ''' <summary>How many digits follow from position i.</summary>
    Private Shared Function DigitRun(input As List(Of Integer), i As Integer) As Integer
        Dim n As Integer = 0
        Do While i + n < input.Count AndAlso input(i + n) >= 48 AndAlso input(i + n) <= 57
            n += 1
        Loop
        Return n
    End Function

    ''' <summary>True when a control character comes before any lower-case one from position i.</summary>
    Private Shared Function NeedsSetA(input As List(Of Integer), i As Integer) As Boolean
        For j As Integer = i To input.Count - 1
            If input(j) = FNC1 Then Continue For
            Dim ch As Integer = If(input(j) > 127, input(j) - 128, input(j))
            If ch < 32 Then Return True
            If ch >= 96 Then Return False
        Next
        Return False
    End Function
End Class
