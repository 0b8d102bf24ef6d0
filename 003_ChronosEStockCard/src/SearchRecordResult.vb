''' <summary>
''' Every field starts non-Nothing, so an unfilled result reads as bStatus False with empty lists
''' and empty clauses. Code and description fields are filled separately.
''' </summary>
Public Class SearchRecordResult
    'Determines the status of the Data Boundary checking. i.e. Return ID of item that is out of "date may and may not" ranges.
    Public bStatus As Boolean = False

    'stores the list of ID to return 
    Public arrCode As New ArrayList

    ' - Add the Where Clause. e.g. " WHERE xxx "
    ' - returns the where clause to add to sql
    Public strWhereClause As String = ""

    'Add the Display Items on Result based on Criteria and / or Column Selected
    Public strItemDisplay As String = ""

    'stores the list of ID to return 
    Public arrDescription As New ArrayList

    ' - Add the Where Clause. e.g. " WHERE xxx "
    ' - returns the where clause to add to sql
    Public strDescWhereClause As String = ""

    'Add the Display Items on Result based on Criteria and / or Column Selected
    Public strDescItemDisplay As String = ""

End Class
