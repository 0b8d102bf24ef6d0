' Plain stand-in for the DevExpress.Data.Filtering namespace: a criteria holds its filter text.
Namespace DevExpress.Data.Filtering

    Public Class CriteriaOperator
        Private ReadOnly _text As String

        Protected Sub New(text As String)
            _text = If(text, "").Trim()
        End Sub

        ' Parses a criteria string; ? placeholders take the given values as literals.
        Public Shared Function Parse(criteria As String, ParamArray parameters() As Object) As CriteriaOperator
            If String.IsNullOrWhiteSpace(criteria) Then Return Nothing
            Dim text As String = criteria
            If parameters IsNot Nothing AndAlso parameters.Length > 0 Then
                Dim i As Integer = 0
                Dim sb As New System.Text.StringBuilder()
                For Each ch As Char In text
                    If ch = "?"c AndAlso i < parameters.Length Then
                        sb.Append(ToLiteral(parameters(i))) : i += 1
                    Else
                        sb.Append(ch)
                    End If
                Next
                text = sb.ToString()
            End If
            ' The text is kept as given with no syntax check, so malformed criteria still yield an
            ' object in this stub, unlike DevExpress, whose Parse throws on invalid criteria.
            Return New CriteriaOperator(text)
        End Function

        Public Shared Function ToLiteral(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return "null"
            If TypeOf value Is String Then Return "'" & CStr(value).Replace("'", "''") & "'"
            If TypeOf value Is Date Then Return "#" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
            If TypeOf value Is Boolean Then Return If(CBool(value), "True", "False")
            Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function ToString() As String
            Return _text
        End Function

        Public Overloads Shared Function ToString(criteria As CriteriaOperator) As String
            Return If(criteria Is Nothing, "", criteria.ToString())
        End Function
    End Class

End Namespace
