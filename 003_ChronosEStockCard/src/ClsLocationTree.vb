' A location picker form: it loads all location rows once through Common.LookupLocation, builds a
' tree from them, and collects the user's choices into either an ArrayList of node texts or a
' DataSet cloned from the lookup's schema, as DataReturnType decides. The root shows the company
' name, and the first two levels are built at load; deeper levels are filled when nodes are
' selected, by LoadLevel3Nodes and LoadLevel4Nodes. Check changes flow through AfterCheck,
' BrowseNodeAndMarkChild and UpdateSelection, which keep the result collection in step with the
' tree. AcceptSelection validates the current node, checks the count against MaximumAllowSelect,
' builds quoted comma-separated code strings and clears Canceled before closing. DataReturnType
' and MaximumAllowSelect are read in Load, so callers set them before showing the form.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Partial Public Class ClsLocationTree
  ''' <summary>
  ''' Chooses which collection holds the result: ReturnDataset rows or SelectedLocationList entries.
  ''' </summary>
  Public Enum ReturnType
    DataSet
    ArrayList
  End Enum

#Region " Variable"
  Private _AllowSelectParentNode As Boolean
  ''' <summary>
  ''' Filled only by BuildLocationCodes on a successful accept, as single-quoted values joined by
  ''' commas; two selections give 'A','B'.
  ''' </summary>
  Public strLocationCode As String = String.Empty
  Public strDisplayLocationCode As String = String.Empty
  ''' <summary>
  ''' Starts True and is cleared only in AcceptSelection just before closing, so Escape, the close
  ''' button or closing the window all leave it True for the caller.
  ''' </summary>
  Public Canceled As Boolean = True
  Public ReturnDataset As DataSet
  Public SelectedLocationList As ArrayList
  ''' <summary>
  ''' Full lookup result, loaded once per LoadLocationTree; every tree level and every row copied
  ''' into ReturnDataset is selected from its first table.
  ''' </summary>
  Private dsLocation As DataSet = Nothing
  Private _ReturnType As ClsLocationTree.ReturnType

#End Region

#Region " Property"
  ''' <summary>
  ''' When False, ValidateSelection accepts only a selected node with no descendants whose tag type
  ''' is Level3.
  ''' </summary>
  Public Property AllowSelectParentNode() As Boolean
    Get
      Return _AllowSelectParentNode
    End Get
    Set(ByVal value As Boolean)
      _AllowSelectParentNode = value
    End Set
  End Property

  Public Property DataReturnType() As ClsLocationTree.ReturnType
    Get
      Return _ReturnType
    End Get
    Set(ByVal value As ClsLocationTree.ReturnType)
      _ReturnType = value
    End Set
  End Property

  ''' <summary>
  ''' -1 means no limit: check boxes stay on and both count checks are skipped. A value of 1 turns
  ''' check boxes off, and the selected node is added to the result at accept time.
  ''' </summary>
  Private _MaximumAllowSelect As Integer = -1
  Public Property MaximumAllowSelect() As Integer
    Get
      Return _MaximumAllowSelect
    End Get
    Set(ByVal value As Integer)
      _MaximumAllowSelect = value
    End Set
  End Property

#End Region

#Region " Function & Sub"
  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
    AcceptSelection()
  End Sub

  Private Sub LoadLocationTree()
    dsLocation = Common.LookupLocation(ModGlobal.AppInfo.ConnectionInfo, -1, String.Empty)

    ' The result collection is recreated on every load, so earlier selections are dropped. Clone
    ' copies only the schema, so ReturnDataset starts empty but with the same columns, which lets
    ' ImportRow copy lookup rows into it later.
    If Me._ReturnType = ReturnType.ArrayList Then
      Me.SelectedLocationList = New ArrayList
    ElseIf Me._ReturnType = ReturnType.DataSet Then
      Me.ReturnDataset = dsLocation.Clone
    End If

    Dim techW As New DataSetHelper

    ' Each distinct pair of tType1 and tLocation1 becomes one level-one node. If there are none,
    ' the tree is not cleared and no root is added.
    Dim dtLocation1 As DataTable = techW.SelectDistinct("tblTracking1", dsLocation.Tables(0), "tType1, tLocation1", Nothing)
    If dtLocation1.Rows.Count > 0 Then
      Me.tvLocation.Nodes.Clear()
      Me.tvLocation.Nodes.Add(New TreeNode(ModGlobal.AppInfo.CompanyName))
      For Each drd As DataRow In dtLocation1.Rows
        If drd.RowState <> DataRowState.Deleted Then
          Dim trn As New TreeNode(drd("tLocation1").ToString)
          ' tType1 is carried as tarea; the filters in LoadLevel3Nodes and LoadLevel4Nodes match
          ' on it.
          trn.Tag = New treeData("Level1", drd("tType1").ToString, String.Empty, String.Empty)
          Me.tvLocation.Nodes.Item(0).Nodes.Add(trn)
        End If
      Next
    End If

    If Me.tvLocation.Nodes.Count > 0 Then
      For Each dNode1 As TreeNode In Me.tvLocation.Nodes.Item(0).Nodes
        ' Rows for this level-one name are sorted by tracking so that repeats sit next to each
        ' other and can be skipped by comparing with the previous value; trackings T1, T1, T2 give
        ' two Level2 nodes.
        Dim cDr2() As DataRow = dsLocation.Tables(0).Select("tLocation1 ='" & dNode1.Text & "'", "tracking")
        If cDr2.Length > 0 Then
          Dim strCompareTracking As String = String.Empty
          For Each drd2 As DataRow In cDr2
            If (drd2.RowState <> DataRowState.Deleted) And Not strCompareTracking.Equals(drd2("tracking").ToString) Then
              Dim trn As New TreeNode(drd2("tLocation2").ToString)
              trn.Tag = New treeData("Level2", CType(dNode1.Tag, treeData).tarea, drd2("tracking").ToString, String.Empty)
              dNode1.Nodes.Add(trn)
              strCompareTracking = drd2("tracking").ToString
              ' Each Level2 node gets its children at once, so the third level exists before any
              ' selection.
              Call LoadLevel3Nodes(trn)
            End If
          Next
        End If
      Next
    End If
  End Sub

  Private Sub ClsLocationTree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Common.ApplyDefaultSkin(Me)
    Call LoadLocationTree()
    ' A limit of 1 hides the check boxes, so the single choice comes from the selected node. Any
    ' other limit, or -1, shows check boxes, and the label states the limit.
    If Me._MaximumAllowSelect <> -1 Then
      If Me._MaximumAllowSelect = 1 Then
        Me.lblStatus.Text = "*เลือกได้1แถว"
        Me.tvLocation.CheckBoxes = False
      Else
        Me.lblStatus.Text = "*เลือกได้ไม่เกิน" & CStr(Me._MaximumAllowSelect) & "แถว"
        Me.tvLocation.CheckBoxes = True
      End If
    Else
      Me.tvLocation.CheckBoxes = True
    End If

    Me.tvLocation.Focus()
  End Sub

  ''' <summary>
  ''' Recursively sets Checked on each descendant but not on the node itself. Programmatic changes
  ''' raise AfterCheck with action Unknown, which that handler accepts, so descendants without
  ''' children update the result. Selecting each node also raises AfterSelect, which can add lazily
  ''' built children before the recursive call walks them.
  ''' </summary>
  Public Sub BrowseNodeAndMarkChild(ByVal Node As TreeNode, ByVal Action As String)
    For Each n As TreeNode In Node.Nodes
      If Action = "Check" Then
        n.Checked = True
      ElseIf Action = "Uncheck" Then
        n.Checked = False
      End If
      Me.tvLocation.SelectedNode = n
      Call BrowseNodeAndMarkChild(n, Action)
    Next
  End Sub

  Private Sub MarkNode(ByVal tNode As TreeNode, ByVal Action As String)
    If Action = "Uncheck" Then
      If tNode.Tag IsNot Nothing Then
        If tNode.Checked Then
          tNode.Checked = False
          Call UpdateSelection(tNode.Text, "Raise")
        End If
      End If
    ElseIf Action = "Check" Then
      If Not tNode.Tag Is Nothing Then
        If Not tNode.Checked Then
          tNode.Checked = True
          Call UpdateSelection(tNode.Text, "Check")
        End If
      End If
    End If
  End Sub

  Private Sub tvLocation_DrawNode(ByVal sender As Object, _
                 ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)
    If Not IsLevel3Node(e.Node) Then

      Dim backgroundColor, foregroundColor As Color

      Dim bounds As Rectangle

      ' Draw the background and node text for a selected node.
      If (e.State And TreeNodeStates.Selected) = TreeNodeStates.Selected Then
        backgroundColor = SystemColors.Highlight
        foregroundColor = SystemColors.HighlightText
      ElseIf (e.State And TreeNodeStates.Hot) = TreeNodeStates.Hot Then
        backgroundColor = SystemColors.HotTrack
        foregroundColor = SystemColors.HighlightText
      Else
        backgroundColor = e.Node.BackColor
        foregroundColor = e.Node.ForeColor
      End If

      ' Draw the default node.
      bounds = e.Node.Bounds
      bounds.X = 60

      Using brush As New SolidBrush(backgroundColor)
        e.Graphics.FillRectangle(brush, e.Node.Bounds)
      End Using
      TextRenderer.DrawText(e.Graphics, e.Node.Text, Me.tvLocation.Font, e.Node.Bounds, foregroundColor, backgroundColor)

      ' Draw the focus rectangle around a selected node.
      If (e.State And TreeNodeStates.Focused) = _
          TreeNodeStates.Focused Then
        ControlPaint.DrawFocusRectangle(e.Graphics, e.Node.Bounds, _
        foregroundColor, backgroundColor)
      End If

      ' Drawing is done here for every node except Level3 ones, which are left to the control's
      ' default drawing.
      e.DrawDefault = False

    Else
      e.DrawDefault = True
    End If

  End Sub

#Region " function private"
  ''' <summary>
  ''' Untagged nodes, such as the company root, fall through and get the Boolean default, False.
  ''' </summary>
  Private Function IsLevel3Node(ByVal tNode As TreeNode) As Boolean
    If tNode.Tag IsNot Nothing Then
      Dim TagType As String = CType(tNode.Tag, treeData).tType
      If TagType = "Level3" Then
        Return True
      Else
        Return False
      End If
    End If
  End Function
#End Region

  ''' <summary>
  ''' "Check" adds a location to the result and "Raise" removes it; any other action does nothing.
  ''' In DataSet mode the node text is mapped through GetLocationCode and matched against
  ''' tLocation3. Check imports matching lookup rows only when none are already present, so a
  ''' repeated check adds no duplicates. AcceptChanges after Delete removes the rows outright, so
  ''' Rows.Count in the count checks and in BuildLocationCodes counts only current selections. In
  ''' ArrayList mode the node text itself is stored, and Contains prevents duplicates.
  ''' </summary>
  Private Sub UpdateSelection(ByVal LocationVal As String, ByVal ActionType As String)
    If ActionType = "Check" Then
      If ReturnType.DataSet = Me._ReturnType Then
        Dim cDr() As DataRow = ReturnDataset.Tables(0).Select("tLocation3 = '" & ModGlobal.AppInfo.GetLocationCode(LocationVal) & "'")
        If cDr.Length = 0 Then
          Dim cDr2() As DataRow = dsLocation.Tables(0).Select("tLocation3 = '" & ModGlobal.AppInfo.GetLocationCode(LocationVal) & "'")
          If cDr2.Length > 0 Then
            For Each drd1 As DataRow In cDr2
              If drd1.RowState <> DataRowState.Deleted Then
                ReturnDataset.Tables(0).ImportRow(drd1)
              End If
            Next
          End If
          ReturnDataset.Tables(0).AcceptChanges()
        End If
      ElseIf ReturnType.ArrayList = Me._ReturnType Then
        If Not Me.SelectedLocationList.Contains(LocationVal) Then
          Me.SelectedLocationList.Add(LocationVal)
        End If
      End If

    ElseIf ActionType = "Raise" Then
      If ReturnType.DataSet = Me._ReturnType Then
        Dim cDr() As DataRow = ReturnDataset.Tables(0).Select("tLocation3 = '" & ModGlobal.AppInfo.GetLocationCode(LocationVal) & "'")
        If cDr.Length > 0 Then
          For Each drd1 As DataRow In cDr
            If drd1.RowState <> DataRowState.Deleted Then
              drd1.Delete()
            End If
          Next
        End If
        ReturnDataset.Tables(0).AcceptChanges()
      ElseIf ReturnType.ArrayList = Me._ReturnType Then
        ' ArrayList.Remove does nothing when the text is not in the list.
        Me.SelectedLocationList.Remove(LocationVal)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Reacts to mouse, keyboard and programmatic changes; other actions are ignored. A node with no
  ''' built descendants updates the result directly. A node with children only cascades to them, so
  ''' a parent's own text never enters the result. A node whose lower levels have not been loaded
  ''' yet counts as having no descendants.
  ''' </summary>
  Private Sub tvLocation_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLocation.AfterCheck
    If e.Node.Checked Then
      If ((e.Action = TreeViewAction.ByMouse) Or (e.Action = TreeViewAction.ByKeyboard) Or (e.Action = TreeViewAction.Unknown)) Then
        If e.Node.GetNodeCount(True) = 0 Then
          UpdateSelection(e.Node.Text, "Check")
        Else
          If e.Node.GetNodeCount(True) > 0 Then
            Me.BrowseNodeAndMarkChild(e.Node, "Check")
          End If
        End If
      End If
    Else
      If ((e.Action = TreeViewAction.ByMouse) Or (e.Action = TreeViewAction.ByKeyboard) Or (e.Action = TreeViewAction.Unknown)) Then
        If e.Node.GetNodeCount(True) = 0 Then
          UpdateSelection(e.Node.Text, "Raise")
        Else
          If e.Node.GetNodeCount(True) > 0 Then
            Me.BrowseNodeAndMarkChild(e.Node, "Uncheck")
          End If
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Lazily builds two levels: the selected node's children and its children's children, chosen by
  ''' tag type. Both loaders return at once when the node already has children, so selecting a node
  ''' again does not duplicate anything. Meeting a Level4 child ends the loop.
  ''' </summary>
  Private Sub tvLocation_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLocation.AfterSelect
    If e.Node IsNot Nothing AndAlso e.Node.Tag IsNot Nothing Then
      Select Case CType(e.Node.Tag, treeData).tType
        Case "Level1"
          Call LoadLevel3Nodes(e.Node)
        Case "Level2"
          Call LoadLevel4Nodes(e.Node)
        Case "Level3"
          Exit Sub
      End Select

      For Each nSub As TreeNode In e.Node.Nodes
        Select Case CType(nSub.Tag, treeData).tType
          Case "Level2"
            Call LoadLevel3Nodes(nSub)
          Case "Level3"
            Call LoadLevel4Nodes(nSub)
          Case "Level4"
            Exit Sub
        End Select
      Next
    End If
  End Sub

  ''' <summary>
  ''' Filters the lookup rows on the parent's tarea and tracking, sorted by tLocation2, and adds one
  ''' node for each run of equal tLocation2 values. The node text joins tLocation2 and tLocation21,
  ''' and the tag carries tLevel and tLevelValue for LoadLevel4Nodes.
  ''' </summary>
  Private Sub LoadLevel3Nodes(ByRef pNode As TreeNode)
    If pNode.GetNodeCount(False) > 0 Then Exit Sub
    Dim dt_location_y As DataTable = Me.dsLocation.Tables(0)
    Dim cDr() As DataRow = dt_location_y.Select("tType1 ='" & CType(pNode.Tag, treeData).tarea & "' AND tracking = '" & CType(pNode.Tag, treeData).tracking & "'", "tLocation2")
    Dim strCompareLocation2 As String
    If cDr.Length > 0 Then
      strCompareLocation2 = String.Empty
      For Each drd1 As DataRow In cDr
        If (drd1.RowState <> DataRowState.Deleted) And Not strCompareLocation2.Equals(drd1("tLocation2").ToString) Then
          Dim tn1 As New TreeNode(drd1("tLocation2").ToString & drd1("tLocation21").ToString)
          tn1.Tag = New treeData("Level3", CType(pNode.Tag, treeData).tarea, CType(pNode.Tag, treeData).tracking, drd1("tLevel").ToString, drd1("tLevelValue").ToString)
          pNode.Nodes.Add(tn1)
          strCompareLocation2 = drd1("tLocation2").ToString
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Narrows the Level3 filter further by tLevel and tLevelValue, then adds one node for each
  ''' distinct tLocation3 in sorted order. Each new node copies the parent's tag values with type
  ''' Level4.
  ''' </summary>
  Private Sub LoadLevel4Nodes(ByRef pNode As TreeNode)
    If pNode.GetNodeCount(False) > 0 Then Exit Sub
    Dim dt_location_y As DataTable = Me.dsLocation.Tables(0)
    Dim cDr() As DataRow = dt_location_y.Select("tType1 ='" & CType(pNode.Tag, treeData).tarea & "' AND tracking = '" & CType(pNode.Tag, treeData).tracking & _
                                                 "' AND tLevel = '" & CType(pNode.Tag, treeData).tlevel & "' AND tLevelValue='" & CType(pNode.Tag, treeData).tlevelvalue & "' ", "tLocation3")
    Dim strComparetLocation3 As String
    If cDr.Length > 0 Then
      strComparetLocation3 = String.Empty
      For Each drd1 As DataRow In cDr
        If drd1.RowState <> DataRowState.Deleted And Not strComparetLocation3.Equals(drd1("tLocation3").ToString) Then
          Dim tn1 As New TreeNode(drd1("tLocation3").ToString)
          tn1.Tag = New treeData("Level4", CType(pNode.Tag, treeData).tarea, CType(pNode.Tag, treeData).tracking, CType(pNode.Tag, treeData).tlevel, CType(pNode.Tag, treeData).tlevelvalue)
          pNode.Nodes.Add(tn1)
          strComparetLocation3 = drd1("tLocation3").ToString
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Only when a limit is set: a user check on any tagged node that is not Level3 is cancelled with
  ''' an error. The untagged root and programmatic changes from the cascade are not blocked here.
  ''' </summary>
  Private Sub tvLocation_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvLocation.BeforeCheck

    If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
      If e.Node.Tag IsNot Nothing Then
        Dim strTag As String = CType(e.Node.Tag, treeData).tType
        If Not strTag = "Level3" Then
          If Not Me._MaximumAllowSelect = -1 Then
            Dim MsgBoxView As Integer = XtraMessageBox.Show(Me.LookAndFeel, "สามารถเลือกได้เฉพาะ depth สุดท้ายเท่านั้น" & vbCrLf & "Only last depth is allow", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
          End If
        End If
      End If
    End If
  End Sub
  ''' <summary>
  ''' Returns -1 after an error message when the current count exceeds the limit, otherwise 0; with
  ''' a limit of 3, four selections give -1.
  ''' </summary>
  Private Function CheckMaximumSelection() As Integer
    If Not Me._MaximumAllowSelect = -1 Then
      If Me._ReturnType = ReturnType.ArrayList Then
        If Me._MaximumAllowSelect < Me.SelectedLocationList.Count Then
          Dim AMsgBoxView As Integer = XtraMessageBox.Show(Me.LookAndFeel, "สามารถเลือกได้เพียง" & CStr(Me._MaximumAllowSelect), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Return -1
        End If
      ElseIf Me._ReturnType = ReturnType.DataSet Then
        If Me._MaximumAllowSelect < Me.ReturnDataset.Tables(0).Rows.Count Then
          Dim dMsgBoxView As Integer = XtraMessageBox.Show(Me.LookAndFeel, "สามารถเลือกได้เพียง" & CStr(Me._MaximumAllowSelect), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Return -1
        End If
      End If
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Requires the count to equal the limit exactly, so with a limit of 3 both two and four
  ''' selections are rejected. Together with CheckMaximumSelection, accepting succeeds only at
  ''' exactly the limit.
  ''' </summary>
  Private Function CheckExactSelection() As Integer
    If ReturnType.ArrayList = Me._ReturnType Then
      If Not Me._MaximumAllowSelect = -1 Then
        If Not Me.SelectedLocationList.Count = Me._MaximumAllowSelect Then
          Dim BMsgBoxView As Integer = XtraMessageBox.Show(Me.LookAndFeel, "เลือกสถานที่ได้พอดี" & CStr(Me._MaximumAllowSelect) & "แถว", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Return -1
        End If
      End If
    ElseIf ReturnType.DataSet = Me._ReturnType Then
      If Not Me._MaximumAllowSelect = -1 Then
        If Not Me.ReturnDataset.Tables(0).Rows.Count = Me._MaximumAllowSelect Then
          Dim BMsgBoxView As Integer = XtraMessageBox.Show(Me.LookAndFeel, "เลือกสถานที่ได้พอดี" & CStr(Me._MaximumAllowSelect) & "แถว", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Return -1
        End If
      End If
    End If
    Return 0
  End Function

  ''' <summary>
  ''' In ArrayList mode the code comes from GetLocationCode of the stored text and the display value
  ''' is the text itself. In DataSet mode the code comes from tLocation3 and the display value from
  ''' tLocation31. Two entries X and Y give 'X','Y'.
  ''' </summary>
  Private Sub BuildLocationCodes()
    strLocationCode = String.Empty
    strDisplayLocationCode = String.Empty
    If Me._ReturnType = ReturnType.ArrayList Then
      For i As Integer = 0 To Me.SelectedLocationList.Count - 1
        If i <> 0 Then
          Me.strLocationCode += ","
          Me.strDisplayLocationCode += ","
        End If
        Me.strLocationCode = Me.strLocationCode & "'" & ModGlobal.AppInfo.GetLocationCode(SelectedLocationList.Item(i).ToString) & "'"
        Me.strDisplayLocationCode = Me.strDisplayLocationCode & "'" & SelectedLocationList.Item(i).ToString & "'"
      Next
    ElseIf Me._ReturnType = ReturnType.DataSet Then
      For i As Integer = 0 To Me.ReturnDataset.Tables(0).Rows.Count - 1
        If i <> 0 Then
          Me.strLocationCode += ","
          Me.strDisplayLocationCode += ","
        End If
        Me.strLocationCode = Me.strLocationCode & "'" & ModGlobal.AppInfo.GetLocationCode(Me.ReturnDataset.Tables(0).Rows(i)("tLocation3").ToString) & "'"
        Me.strDisplayLocationCode = Me.strDisplayLocationCode & "'" & Me.ReturnDataset.Tables(0).Rows(i)("tLocation31").ToString & "'"
      Next
    End If
  End Sub

  ''' <summary>
  ''' Enter runs the same path as the accept button; Escape closes and leaves Canceled True.
  ''' </summary>
  Private Sub tvLocation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvLocation.KeyDown
    If e.KeyCode = Keys.Enter Then
      Call AcceptSelection()
    ElseIf e.KeyCode = Keys.Escape Then
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' The steps run in this order: validate, add the selected node in single-select mode, check the
  ''' maximum, check for an exact count, build the strings, then close. Any failure returns with the
  ''' form still open and the current selection kept.
  ''' </summary>
  Private Sub AcceptSelection()
    If Me.ValidateSelection Then
      If Me._MaximumAllowSelect = 1 AndAlso Me.tvLocation.SelectedNode IsNot Nothing Then
        Call UpdateSelection(Me.tvLocation.SelectedNode.Text, "Check")
      End If

      If Me.CheckMaximumSelection() < 0 Then
        Exit Sub
      End If
      If Me.CheckExactSelection() < 0 Then
        'นับ จำนวนการเลือกสถานที่ != max ที่ count
        Exit Sub
      End If

      Call BuildLocationCodes()
      'pass to form
      Me.Canceled = False
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' Checks the highlighted node, not the checked ones. An empty tree passes. A Level3 node whose
  ''' Level4 children have been loaded fails, because it now has descendants.
  ''' </summary>
  Private Function ValidateSelection() As Boolean
    If Not AllowSelectParentNode Then
      If Me.tvLocation.GetNodeCount(True) > 0 Then
        If Me.tvLocation.SelectedNode IsNot Nothing AndAlso Me.tvLocation.SelectedNode.GetNodeCount(True) = 0 Then
          If CType(Me.tvLocation.SelectedNode.Tag, treeData).tType = "Level3" Then
            'validate pass
            Return True
          Else
            'validated no pass
            Return False
          End If
        Else
          'validate no pass
          Return False
        End If
      Else
        Return True
      End If
    Else
      Return True
    End If
  End Function

  ''' <summary>
  ''' Makes the node under the pointer the selected node before the click finishes, so clicking a
  ''' check box also selects that node and triggers lazy loading. Clicking empty space selects no
  ''' node.
  ''' </summary>
  Private Sub tvLocation_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvLocation.MouseDown
    Me.tvLocation.SelectedNode = Me.tvLocation.GetNodeAt(e.X, e.Y)
  End Sub
#End Region

End Class
