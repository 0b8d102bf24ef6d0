' Manages users, groups and privileges in SQL Server. It checks a login, loads the privilege codes
' the logged-in user holds, answers per-code access checks, and writes staged user and group edits
' back in one pass. VerifyUserName must succeed before ReadPrivileges, because ReadPrivileges
' queries by the user ID that VerifyUserName stores. Edits are queued by the Add methods into four
' ArrayLists, each row tagged with a DataSetOperation. Save turns those lists into three SQL
' batches, run as deletes, then updates, then inserts. Most database methods open and close the
' DBsetting passed to the constructor, but IsAdministratorGroup uses clsSQL.MainDB instead.
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class ClsUserManager
	Private _DBsetting As DBsetting
	Private _userName As String
	''' <summary>
	''' Filled by VerifyUserName and read by ReadPrivileges; it stays Nothing until a verify runs,
	''' and is empty after a failed one.
	''' </summary>
	Private _strUserID As String
	Private _Password As String
	''' <summary>
	''' These four lists queue rows for Save, and Save clears them only after a successful commit.
	''' </summary>
	Dim lstUserData As ArrayList
	Dim lstGroupData As ArrayList
	Dim lstUserGroupData As ArrayList
	Dim lstGroupPrivilegesData As ArrayList
	Dim lstUserPrivilegesData As ArrayList
	''' <summary>
	''' A second copy of the codes loaded by ReadPrivileges, so callers can compare it with
	''' UserPrivilegesTable after replacing that list through its setter.
	''' </summary>
	Dim lstOriginalUserPrivilegesData As ArrayList
	Public Structure UserTable
		Public StrUserID As String
		Public strRealName As String
		Public strDepartment As String
		Public lngPictureID As Long
		Public strUserPasswd As String
		Public IntCompanyID As Integer
		''' <summary>
		''' Save acts on Delete, Modified and Added here; for UserGroupTable and
		''' GroupPrivilegesTable it acts only on Delete and Added.
		''' </summary>
		Public strType As DataSetOperation
	End Structure
	Public Structure GroupTable
		Public strGroupName As String
		Public strGroupDesc As String
		Public intCompanyID As Integer
		Public strType As DataSetOperation
	End Structure
	Public Structure UserGroupTable
		Public strUserID As String
		Public srtGroupName As String
		Public strType As DataSetOperation
		Public intCompanyID As Integer
	End Structure
	Public Structure GroupPrivilegesTable
		Public strGroupName As String
		Public strPrivileges As String
		Public strType As DataSetOperation
		Public IntCompanyID As Integer
	End Structure

	Public Sub New(ByRef dbSetting As DBsetting)
		_DBsetting = dbSetting
		lstUserData = New ArrayList
		lstGroupData = New ArrayList
		lstUserGroupData = New ArrayList
		lstGroupPrivilegesData = New ArrayList
		lstUserPrivilegesData = New ArrayList
		lstOriginalUserPrivilegesData = New ArrayList
	End Sub
	''' <summary>
	''' The setter swaps the list reference itself, so IsPrivilegesCodeAllowed checks whatever list
	''' was last assigned.
	''' </summary>
	Public Property UserPrivilegesTable() As ArrayList
		Get
			Return lstUserPrivilegesData
		End Get
		Set(ByVal Value As ArrayList)
			lstUserPrivilegesData = Value
		End Set
	End Property
	Public ReadOnly Property OriginalUserPrivilegesTable() As ArrayList
		Get
			Return lstOriginalUserPrivilegesData
		End Get
	End Property
	''' <summary>
	''' Ignores the instance connection and company, and uses clsSQL.MainDB and clsSQL.CompanyID.
	''' The result is True when at least one VerifyGroupForUser row for the user carries the
	''' mrkAdmin code in a group of that company.
	''' </summary>
	Public Function IsAdministratorGroup(ByVal UserID As String) As Boolean
		Dim ResultExecute As Object

		Using myCommand As New SqlClient.SqlCommand
			Call clsSQL.MainDB.OpenDB()
			myCommand.Connection = clsSQL.MainDB.DBConnection
			myCommand.CommandTimeout = clsSQL.timeOut
			myCommand.CommandText = "select Count(*) " & _
				"From VerifyGroupForUser Inner Join UserGroup On VerifyGroupForUser.GroupName = UserGroup.GroupName and VerifyGroupForUser.CompanyID = UserGroup.CompanyID " & _
				"Where (VerifyGroupForUser.UserID = " & clsSQL.ReplaceString(UserID) & ") and " & _
				"(VerifyGroupForUser.Code = '" & mrkAdmin & "') and (UserGroup.CompanyID = " & clsSQL.CompanyID & ")"
			ResultExecute = myCommand.ExecuteScalar
			Call clsSQL.MainDB.CloseDB()
			If Common.GetInteger(ResultExecute) > 0 Then
				IsAdministratorGroup = True
			Else
				IsAdministratorGroup = False
			End If
		End Using
	End Function
	''' <summary>
	''' Contains compares strings exactly and case-sensitively. When the list is empty, no Return
	''' runs, so the function yields the Boolean default False.
	''' </summary>
	Public Function IsPrivilegesCodeAllowed(ByVal Code As String) As Boolean
		If lstUserPrivilegesData.Count > 0 Then
			If lstUserPrivilegesData.Contains(Code) = True Then
				Return True
			Else
				Return False
			End If
		End If
	End Function
	Public Sub ReadPrivileges(ByVal CompanyID As Integer)
		Dim readComm As SqlClient.SqlCommand
		Dim readCommPrivileges As SqlClient.SqlDataReader
		' Both lists are cleared before the query, so a failed read leaves them empty rather than
		' holding the codes of a previous user.
		lstUserPrivilegesData.Clear()
		lstOriginalUserPrivilegesData.Clear()
		readComm = New SqlClient.SqlCommand
		Try
		Call _DBsetting.OpenDB()
		readComm.Connection = _DBsetting.DBConnection
		' The WHERE filters on VerifyGroupForUser columns, so only codes that have a matching row
		' for this user and company come back. Distinct collapses a code the user holds through
		' several groups into one entry.
		readComm.CommandText = "Select Distinct Privileges.Code " & _
			"From Privileges Left Join VerifyGroupForUser On Privileges.Code = VerifyGroupForUser.Code " & _
			"Where (VerifyGroupForUser.UserID = " & clsSQL.ReplaceString(_strUserID) & ") and (VerifyGroupForUser.CompanyID = " & CompanyID & ")"
		readCommPrivileges = readComm.ExecuteReader()
		While readCommPrivileges.Read
			lstUserPrivilegesData.Add(readCommPrivileges.GetString(0).ToString)
			lstOriginalUserPrivilegesData.Add(readCommPrivileges.GetString(0).ToString)
		End While
		Finally
			' The reader stays Nothing if OpenDB or ExecuteReader throws, hence the check before
			' Close.
			If readCommPrivileges IsNot Nothing Then readCommPrivileges.Close()
			_DBsetting.CloseDB()
			readComm.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Only the [User] row is removed here; unlike a Delete row passed to Save, VerifyGroupForUser
	''' rows are left in place.
	''' </summary>
	Public Function DeleteUser(ByVal UserName As String, ByVal CompanyID As Integer) As Boolean
		Dim rowAffect As Integer
		Call _DBsetting.OpenDB()
		Dim DAUser As New SqlClient.SqlDataAdapter
		Dim tbUserTable As New DataSet
		DAUser.DeleteCommand = New SqlClient.SqlCommand
		DAUser.DeleteCommand.Connection = _DBsetting.DBConnection
		DAUser.DeleteCommand.CommandType = CommandType.Text
		DAUser.DeleteCommand.CommandText = "Delete From [User] Where [User].UserID = " & clsSQL.ReplaceString(UserName) & " and CompanyID = " & CompanyID & ";"
		rowAffect = DAUser.DeleteCommand.ExecuteNonQuery
		' Zero rows affected still returns True, so deleting a user that does not exist counts as
		' success; only -1 gives False.
		If rowAffect <> -1 Then
			tbUserTable.Dispose()
			DAUser.Dispose()
			_DBsetting.CloseDB()
			DeleteUser = True
		Else
			tbUserTable.Dispose()
			DAUser.Dispose()
			_DBsetting.CloseDB()
			DeleteUser = False
		End If
	End Function

	Public Function VerifyUserName(ByVal UserID As String, ByVal Password As String, ByVal CompanyID As Integer) As Boolean
		Dim tbUserTable As New DataSet
		Dim DAUser As New SqlClient.SqlDataAdapter
		Call _DBsetting.OpenDB()

		DAUser.SelectCommand = New SqlClient.SqlCommand
		DAUser.SelectCommand.Connection = _DBsetting.DBConnection
		DAUser.SelectCommand.CommandType = CommandType.Text
		' The password is checked inside the database by VerifyPassword, which must return 1. The
		' inner join means a user with the right password but no VerifyGroupForUser row in that
		' company is rejected.
		DAUser.SelectCommand.CommandText = "Select UserName, [User].UserID, UserPasswd " & _
					"From [User] Inner Join VerifyGroupForUser on  VerifyGroupForUser.UserID = [User].UserID and VerifyGroupForUser.CompanyID = [User].CompanyID " & _
					"Where [User].UserID = " & clsSQL.ReplaceString(UserID) & " and VerifyPassword(UserPasswd," & clsSQL.ReplaceString(Password) & ") = 1 and [User].CompanyID = " & CompanyID  'dynamic query

		DAUser.Fill(tbUserTable)
		' The join can return several rows per user, one per privilege row, and only the first is
		' read; its values become the UserName, UserID and Password properties.
		If tbUserTable.Tables(0).Rows.Count > 0 Then
			_userName = CType(tbUserTable.Tables(0).Rows(0).Item("UserName"), String)
			_strUserID = CType(tbUserTable.Tables(0).Rows(0).Item("UserID"), String)
			_Password = CType(tbUserTable.Tables(0).Rows(0).Item("UserPasswd"), String)
			tbUserTable.Dispose()
			DAUser.Dispose()
			_DBsetting.CloseDB()
			VerifyUserName = True
		Else
			' Clearing on failure keeps a later ReadPrivileges from loading the codes of a
			' previously verified user.
			_userName = String.Empty
			_strUserID = String.Empty
			_Password = String.Empty
			tbUserTable.Dispose()
			DAUser.Dispose()
			_DBsetting.CloseDB()
			VerifyUserName = False
		End If
	End Function



	'' User function
	Public Sub AddUserRow(ByVal AddRow As UserTable)
		lstUserData.Add(AddRow)
	End Sub
	Public Sub AddGroupRow(ByVal AddRow As GroupTable)
		lstGroupData.Add(AddRow)
	End Sub
	'' UserGroup function
	Public Sub AddUserGroup(ByVal AddRow As UserGroupTable)
		lstUserGroupData.Add(AddRow)
	End Sub
	Public Sub AddGroupPrivileges(ByVal AddRow As GroupPrivilegesTable)
		lstGroupPrivilegesData.Add(AddRow)
	End Sub
	'' Access Property from user Verified in function Verify UserName
	Public ReadOnly Property UserName() As String
		Get
			Return _userName
		End Get
	End Property
	Public ReadOnly Property UserID() As String
		Get
			Return _strUserID
		End Get
	End Property
	Public ReadOnly Property Password() As String
		Get
			Return _Password
		End Get
	End Property
	Public Function Save() As String
		Dim iRes As Integer
		' With all four queues empty, nothing touches the database and Common.NOCHANGE is
		' returned.
		If lstUserData.Count = 0 AndAlso lstGroupData.Count = 0 AndAlso lstUserGroupData.Count = 0 AndAlso lstGroupPrivilegesData.Count = 0 Then
			Return Common.NOCHANGE
		End If
		Call _DBsetting.OpenDB()
		Dim DaUserTable As New SqlDataAdapter
		Dim sInsertUser As New StringBuilder
		Dim sDeleteUser As New StringBuilder
		Dim sModifyUser As New StringBuilder
		Try
		DaUserTable.InsertCommand = New SqlCommand
		DaUserTable.InsertCommand.Connection = _DBsetting.DBConnection
		' This statement runs on the command before any batch, and the same command object is then
		' reused for every batch below.
		DaUserTable.InsertCommand.CommandText = "Select RowPointer From [User] Where FirmID = 0"
		DaUserTable.InsertCommand.ExecuteNonQuery()
		For Each Row As UserTable In lstUserData
			' Deleting a user also removes that user's VerifyGroupForUser rows for the same
			' company, so no group membership outlives the user.
			If Row.strType = DataSetOperation.Delete Then
				With sDeleteUser
					.Append("Delete From [User] Where [User].UserID = ")
					.Append(clsSQL.ReplaceString(Row.StrUserID))
					.Append(" and CompanyID in (Select CompanyID From [User] Where UserID = ")
					.Append(clsSQL.ReplaceString(Row.StrUserID))
					.Append(" and CompanyID = " & Row.IntCompanyID & "); Delete From [VerifyGroupForUser] Where VerifyGroupForUser.UserID = " & clsSQL.ReplaceString(Row.StrUserID) & " and CompanyID = " & Row.IntCompanyID & ";")
				End With
			ElseIf Row.strType = DataSetOperation.Modified Then
				With sModifyUser
					sModifyUser.Append("UPDATE [User] SET RealName = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.strRealName))
					sModifyUser.Append(", Department = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.strDepartment))
					sModifyUser.Append(", PictureID = ")
					sModifyUser.Append(Row.lngPictureID)
					sModifyUser.Append(", UserPasswd = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.strUserPasswd))
					sModifyUser.Append(" Where [User].UserID = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.StrUserID))
					sModifyUser.Append(" and CompanyID = ")
					sModifyUser.Append(Row.IntCompanyID)
					' Each statement ends with a semicolon and line break, so many queued rows run
					' as one batch in a single ExecuteNonQuery.
					sModifyUser.Append("; " & ControlChars.CrLf)
				End With
			ElseIf Row.strType = DataSetOperation.Added Then
				With sInsertUser
					.Append("INSERT into [User] (UserID, UserPasswd, RealName, Department, PictureID, CompanyID)")
					.Append(" values (" & clsSQL.ReplaceString(Row.StrUserID) & " ")
					.Append(", ")
					.Append(clsSQL.ReplaceString(Row.strUserPasswd))
					.Append(" , ")
					.Append(clsSQL.ReplaceString(Row.strRealName))
					.Append(" , ")
					.Append(clsSQL.ReplaceString(Row.strDepartment))
					.Append(" , ")
					.Append(Row.lngPictureID)
					.Append(", ")
					.Append(Row.IntCompanyID)
					.Append("); " & ControlChars.CrLf)
				End With

			End If
		Next
		For Each Row As GroupTable In lstGroupData
			' Deleting a group cascades by hand across UserGroup, GroupPrivilege and
			' VerifyGroupForUser for that company.
			If Row.strType = DataSetOperation.Delete Then
				With sDeleteUser
					.Append("Delete From [UserGroup] Where UserGroup.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(" and CompanyID = " & Row.intCompanyID & "; Delete From [GroupPrivilege] Where GroupPrivilege.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(" and CompanyID = " & Row.intCompanyID & "; Delete From [VerifyGroupForUser] Where CompanyID = ")
					.Append(Row.intCompanyID)
					.Append(" and VerifyGroupForUser.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(";")
				End With
			ElseIf Row.strType = DataSetOperation.Modified Then
				With sModifyUser
					sModifyUser.Append("UPDATE [UserGroup] SET GroupDesc = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.strGroupDesc))
					sModifyUser.Append(" WHERE UserGroup.GroupName = ")
					sModifyUser.Append(clsSQL.ReplaceString(Row.strGroupName))
					sModifyUser.Append(" and CompanyID = ")
					sModifyUser.Append(Row.intCompanyID)
					sModifyUser.Append("; " & ControlChars.CrLf)

				End With
			ElseIf Row.strType = DataSetOperation.Added Then
				With sInsertUser
					.Append("INSERT into [UserGroup] (GroupName, GroupDesc, CompanyID)")
					.Append(" Values (")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(", ")
					.Append(clsSQL.ReplaceString(Row.strGroupDesc))
					.Append(", ")
					.Append(Row.intCompanyID)
					.Append(") ; " & ControlChars.CrLf)
				End With
			End If
		Next
		For Each Row As UserGroupTable In lstUserGroupData
			If Row.strType = DataSetOperation.Delete Then
				With sDeleteUser
					.Append("Delete From [VerifyGroupForUser] Where VerifyGroupForUser.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.srtGroupName))
					.Append(" And CompanyID = ")
					.Append(Row.intCompanyID)
					.Append(" and VerifyGroupForUser.UserID = " & clsSQL.ReplaceString(Row.strUserID) & " and VerifyGroupForUser.CompanyID = " & Row.intCompanyID & ";")
				End With
			ElseIf Row.strType = DataSetOperation.Added Then
				With sInsertUser
					' A membership is stored as one VerifyGroupForUser row per privilege of the
					' group, with columns UserID, CompanyID, GroupName, Name and Code. A group
					' with three privilege codes gives three rows; a group with none gives no
					' rows, so the user gets no membership at all.
					.Append("INSERT into [VerifyGroupForUser] select [User].UserID, ")
					.Append(Row.intCompanyID)
					.Append(", GroupPrivilege.GroupName, Privileges.[Name], Privileges.Code From [User] Inner Join GroupPrivilege On GroupPrivilege.CompanyID = ")
					.Append(Row.intCompanyID)
					.Append(" Inner Join Privileges On Privileges.Code = GroupPrivilege.PrivilegesCode Where [User].UserID = ")
					.Append(clsSQL.ReplaceString(Row.strUserID))
					.Append(" and [User].CompanyID = ")
					.Append(Row.intCompanyID)
					.Append(" and GroupPrivilege.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.srtGroupName))
					.Append(";" & ControlChars.CrLf)
				End With
			End If
		Next
		For Each Row As GroupPrivilegesTable In lstGroupPrivilegesData
			If Row.strType = DataSetOperation.Delete Then
				With sDeleteUser
					.Append("Delete From [GroupPrivilege] Where GroupPrivilege.GroupName = ")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(" and CompanyID = " & Row.IntCompanyID & " ")
					.Append(" and GroupPrivilege.PrivilegesCode = ")
					.Append(clsSQL.ReplaceString(Row.strPrivileges))
					.Append("; " & ControlChars.CrLf)
				End With
			ElseIf Row.strType = DataSetOperation.Added Then
				With sInsertUser
					' CompanyID and OwnerCompanyID both receive the row's IntCompanyID.
					.Append("Insert into [GroupPrivilege] (CompanyID, OwnerCompanyID, GroupName, PrivilegesCode)")
					.Append(" values ( ")
					.Append(Row.IntCompanyID)
					.Append(", ")
					.Append(Row.IntCompanyID)
					.Append(", ")
					.Append(clsSQL.ReplaceString(Row.strGroupName))
					.Append(", ")
					.Append(clsSQL.ReplaceString(Row.strPrivileges))
					.Append("); " & ControlChars.CrLf)
				End With
			End If
		Next
		' Deletes run first, then updates, then inserts. A group deleted and re-added in one Save
		' is therefore removed before the new row is inserted.
		If sDeleteUser.ToString.Trim <> String.Empty Then
			DaUserTable.InsertCommand.CommandText = sDeleteUser.ToString
			iRes = DaUserTable.InsertCommand.ExecuteNonQuery()
			' A result of -1 stops the remaining batches, sends a rollback and returns the message
			' string instead of RESULT_SAVED; the queues are kept.
			If iRes = -1 Then
				DaUserTable.InsertCommand.CommandText = "Rollback transaction;"
				DaUserTable.InsertCommand.ExecuteNonQuery()
				_DBsetting.CloseDB()
				DaUserTable.Dispose()
				Return "MSG:Invalid Transaction"
			End If
		End If
		If sModifyUser.ToString.Trim <> String.Empty Then
			DaUserTable.InsertCommand.CommandText = sModifyUser.ToString
			iRes = DaUserTable.InsertCommand.ExecuteNonQuery()
			If iRes = -1 Then
				DaUserTable.InsertCommand.CommandText = "Rollback transaction;"
				DaUserTable.InsertCommand.ExecuteNonQuery()
				_DBsetting.CloseDB()
				DaUserTable.Dispose()
				Return "MSG:Invalid Transaction"
			End If
		End If
		If sInsertUser.ToString.Trim <> String.Empty Then
			DaUserTable.InsertCommand.CommandText = sInsertUser.ToString
			iRes = DaUserTable.InsertCommand.ExecuteNonQuery()
			If iRes = -1 Then
				DaUserTable.InsertCommand.CommandText = "Rollback transaction;"
				DaUserTable.InsertCommand.ExecuteNonQuery()
				_DBsetting.CloseDB()
				DaUserTable.Dispose()
				Return "MSG:Invalid Transaction"
			End If
		End If

		' The commit is sent only when the session has an open transaction, as counted by
		' @@TRANCOUNT.
		DaUserTable.InsertCommand.CommandText = "If @@TRANCOUNT > 0 Commit transaction;"
		DaUserTable.InsertCommand.ExecuteNonQuery()
		' Queues are cleared only on this path, so after an error or exception the same rows go
		' out again on the next Save.
		lstUserData.Clear()
		lstGroupData.Clear()
		lstUserGroupData.Clear()
		lstGroupPrivilegesData.Clear()
		_DBsetting.CloseDB()
		DaUserTable.Dispose()
		Return Common.RESULT_SAVED
		Catch
			If DaUserTable.InsertCommand IsNot Nothing Then DaUserTable.InsertCommand.Dispose()
			_DBsetting.CloseDB()
			DaUserTable.Dispose()
			Throw
		End Try
	End Function


End Class
