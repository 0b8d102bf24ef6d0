Namespace My

    ''' <summary>
    ''' Abbreviations of the licensed stock IN (storage) and stock OUT (retrieval) modules, the titles
    ''' of their tabs in the main window.
    ''' </summary>
    Friend Module LicenceAbbreviations
        Friend ReadOnly Property _Universal_Storage_LIC_ABBR As String
            Get
                Return "IN"
            End Get
        End Property

        Friend ReadOnly Property _Universal_Retrieval_LIC_ABBR As String
            Get
                Return "OUT"
            End Get
        End Property
    End Module

End Namespace
