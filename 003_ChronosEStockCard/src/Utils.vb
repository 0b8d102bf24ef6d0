''' <summary>
''' Provides shared helpers: a copy of the global culture with its own currency symbol, a Double
''' formatted without group separators, and two reachability checks. Each check pings a host up to
''' three times and reports True as soon as one reply succeeds.
''' </summary>
Public Class Utils

    Public Shared Function GetCurrentFormCulture(ByVal CurrencySymbol As String) As System.Globalization.CultureInfo
        ' Cloning gives a separate copy, so setting the currency symbol changes only the returned
        ' culture and leaves GlobalVariables.CurrentCulture, which other callers read, as it was.
        Dim newCulture As System.Globalization.CultureInfo = GlobalVariables.CurrentCulture.Clone()

        newCulture.NumberFormat.CurrencySymbol = CurrencySymbol

        Return newCulture
    End Function

    Public Shared Function FrDBLToInvariantString(value As Double) As String
        ' No group separators, and trailing zeros are dropped: 1234.50 gives "1234.5" and 3.0
        ' gives "3". Zero gives "0" (the 0 placeholder before the point).
        Return Format(value, "#######################################0.############################")
    End Function

    ''' <summary>
    ''' Check for internet connection availability using Pinging Invocation
    ''' </summary>
    Public Shared Function IsInternetConnectionAvailable() As Boolean
        Dim isConnected As Boolean = False
        Try
            Dim i As Integer = 0
            ' A False reply and a PingException each count as one failed attempt, and the first
            ' True reply leaves the loop; three failures in a row end with False.
            While (i < 3)
                Try
                    If (My.Computer.Network.Ping("8.8.8.8")) = False Then
                        i = i + 1
                        isConnected = False
                    Else
                        isConnected = True
                        Exit While
                    End If
                Catch ex As System.Net.NetworkInformation.PingException
                    i = i + 1
                    isConnected = False
                End Try
            End While

        Catch ex As Exception


        End Try

        ' If any other exception interrupts the attempts, the outer handler swallows it and the
        ' result stays False.
        Return (isConnected)
    End Function

    ''' <summary>
    ''' Check for internet connection availability using Pinging Invocation
    ''' </summary>
    Public Shared Function IsInternetConnectionAvailable(networkAddress As String) As Boolean
        Dim isConnected As Boolean = False
        Try
            Dim i As Integer = 0
            ' Follows the same three-attempt rule as the parameterless overload, but pings the
            ' host name or address the caller passes instead of 8.8.8.8.
            While (i < 3)
                Try
                    If (My.Computer.Network.Ping(networkAddress)) = False Then
                        i = i + 1
                        isConnected = False
                    Else
                        isConnected = True
                        Exit While
                    End If
                Catch ex As System.Net.NetworkInformation.PingException
                    i = i + 1
                    isConnected = False
                End Try
            End While

        Catch ex As Exception


        End Try

        Return (isConnected)
    End Function

End Class
