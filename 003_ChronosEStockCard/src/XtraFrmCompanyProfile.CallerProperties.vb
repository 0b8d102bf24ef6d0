' Adds caller-set properties to the company profile form: a dataset, a first-time flag, a focused
' row and a table mode.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class XtraFrmCompanyProfile
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property OriginalDs As DataSet
    Public Property FirstTimeCreateCompany As Boolean
    Public Property FocusedRow As DataRow
    Private mTableName As String
    ''' <summary>
    ''' Write-only, so callers can set the mode but only the form reads it back, through mTableName.
    ''' </summary>
    Public WriteOnly Property TableMode As String
        Set(value As String)
            mTableName = value
        End Set
    End Property
End Class
