''' <summary>
''' Holds advanced-search results in public fields: builders for filter and display text, a stock
''' DataSet, and a success flag.
''' </summary>
Public Class AdvancedSearchResult

    Public m_strItemCodeFilter As New System.Text.StringBuilder
    Public m_strLocationCodeFilter As New System.Text.StringBuilder
    Public m_strStockTableFilter As New System.Text.StringBuilder
    Public m_strSerialNoFilter As New System.Text.StringBuilder
    Public m_strDisplaySerialNoFilter As New System.Text.StringBuilder
    Public m_strDisplayItemCodeFilter As New System.Text.StringBuilder
    Public m_strDisplayLocationCodeFilter As New System.Text.StringBuilder
    Public m_strDisplayStockTableFilter As New System.Text.StringBuilder
    Public m_dsStockFilter As New DataSet
    ''' <summary>
    ''' Starts False, so a new object reports no successful search until set.
    ''' </summary>
    Public m_SearchOK As Boolean = False
End Class
