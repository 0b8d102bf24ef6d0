' Plain stand-in for the DevExpress.XtraEditors.Mask namespace of the DevExpress WinForms suite.
' A mask is held; numeric/date-time masks are used as display formats, no typing is restricted.
Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum
    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property BeepOnError As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property AutoComplete As AutoCompleteType
        Public Property Culture As Globalization.CultureInfo
        ''' <summary>
        ''' AutoComplete and Culture are not copied by this Assign, whereas the DevExpress Assign
        ''' copies every mask setting.
        ''' </summary>
        Public Sub Assign(m As MaskProperties)
            EditMask = m.EditMask : MaskType = m.MaskType : UseMaskAsDisplayFormat = m.UseMaskAsDisplayFormat : BeepOnError = m.BeepOnError
            IgnoreMaskBlank = m.IgnoreMaskBlank : SaveLiteral = m.SaveLiteral : ShowPlaceHolders = m.ShowPlaceHolders : PlaceHolder = m.PlaceHolder
        End Sub
    End Class
End Namespace
