' Shows a modal item picker in which the user finds items by keyword or by checked item groups and
' categories, then returns the chosen codes, an OR-joined where clause and a display string.
' SearchItemResults builds the form, sets its title, item type and selection mode, shows it
' modally and returns m_SearchItemResult. cmdAccept_Click fills that result and cmdCancel_Click
' marks it as not accepted. Each checked list holds "[All]" at index 0, followed by "Code | Name"
' entries, and fillCheckListBox keeps [All] and the single entries from being checked together.
' The layout is restored on Load from a per-user, per-company XML file and saved again on
' FormClosed.
Imports System.Data.SqlClient
Imports System.Text
Imports Chronos.EStockCard.MySetting

Partial Public Class XtraFrmSearchItem

    ''' <summary>
    ''' Created with the form and returned by SearchItemResults once the dialog closes;
    ''' cmdAccept_Click sets bStatus True and fills the codes, where clause and display text, while
    ''' cmdCancel_Click sets bStatus False.
    ''' </summary>
    Public m_SearchItemResult As New SearchItemResult
    ''' <summary>
    ''' When True, keyword results start with [All] checked and CheckForbidControl_Uncheck re-checks
    ''' [All] whenever a list is left with nothing checked; when False, the result list behaves like
    ''' a single choice.
    ''' </summary>
    Dim m_AllowSelectMultipleRecord As Boolean = True
    ''' <summary>
    ''' Overwritten by SearchItemResults before the dialog is shown; both lookups pass it on to
    ''' filter item kinds.
    ''' </summary>
    Dim m_ItemType As ItemType = ItemType.All
    Public m_TableName As String = ""
    ''' <summary>
    ''' The caller's default type is Inventory, not the field's All. The keyword only pre-fills the
    ''' text box; no search runs until the user presses Enter or the button. ShowDialog blocks, so
    ''' the returned object already holds whatever Accept or Cancel wrote into it.
    ''' </summary>
    Public Shared Function SearchItemResults(Optional ByVal strItemCode As String = "" _
                                   , Optional ByVal AllowSelectMultipleRecord As Boolean = True _
                                   , Optional ByVal ItemType As ItemType = ItemType.Inventory _
                                   ) As SearchItemResult

        Dim frm As New XtraFrmSearchItem
        frm.m_AllowSelectMultipleRecord = AllowSelectMultipleRecord
        ' In single-selection mode a different instruction text from the resources replaces the
        ' default message.
        If Not AllowSelectMultipleRecord Then
            frm.lblMsg.Text = My.Resources.String_COM_lblMsg_Text
        End If

        ' A type that matches none of these branches keeps the designer's caption.
        If ItemType = ItemType.All Then
            frm.Text = "Search All Item"
        ElseIf ItemType = ItemType.Inventory Then
            frm.Text = "Search Inventory Items"
        ElseIf ItemType = ItemType.NonInventoryAndServices Then
            frm.Text = "Search NonInventory & Services Items"
        ElseIf ItemType = ItemType.NonInventoryItems Then
            frm.Text = "Search NonInventory Items"
        ElseIf ItemType = ItemType.Services Then
            frm.Text = "Search Services Items"
        End If
        frm.m_ItemType = ItemType
        frm.txtKeyword.Text = strItemCode
        frm.txtKeyword.Focus()

        frm.ShowDialog()

        Return frm.m_SearchItemResult

    End Function
    ''' <summary>
    ''' Rebuilds the group list from scratch with [All] checked first, so index 0 always exists for
    ''' the GetItemChecked(0) tests in cmdSearch_Click.
    ''' </summary>
    Private Sub LoadItemGroup()
        Dim ds As New DataSet
        ds = Common.LookupItemGroup(VERSION, MY_COMP_CODE, True)

        Me.chkListGroup.Items.Clear()
        Me.chkListGroup.Items.Add("[All]", CheckState.Checked)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            ' The entry text is the code, SEPARATOR and the name; cmdSearch_Click later recovers
            ' the code by splitting on SEPARATOR_CHAR.
            Me.chkListGroup.Items.Add(ds.Tables(0).Rows(i)("Code").ToString & SEPARATOR & ds.Tables(0).Rows(i)("Name").ToString, CheckState.Unchecked)
        Next
    End Sub
    ''' <summary>
    ''' Same pattern as LoadItemGroup for categories: [All] checked at index 0, then unchecked "Code
    ''' | Name" entries.
    ''' </summary>
    Private Sub LoadItemCategory()
        Dim ds As New DataSet
        ds = Common.LookupItemCategory(VERSION, MY_COMP_CODE, True)

        Me.chkListCategory.Items.Clear()
        Me.chkListCategory.Items.Add("[All]", CheckState.Checked)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.chkListCategory.Items.Add(ds.Tables(0).Rows(i)("Code").ToString & SEPARATOR & ds.Tables(0).Rows(i)("Name").ToString, CheckState.Unchecked)
        Next
    End Sub
    ''' <summary>
    ''' Runs after each selection change, double click or Space press to keep [All] (index 0) and
    ''' the single entries from being checked together. With CheckAll False the list acts like a
    ''' radio group: picking entry 3 unchecks everything and checks only 3, while picking [All] just
    ''' unchecks it. With CheckAll True, choosing [All] while it is checked clears every other
    ''' entry, and choosing any other entry unchecks [All].
    ''' </summary>
    Private Sub fillCheckListBox(ByVal chkList As CheckedListBox, Optional ByVal CheckAll As Boolean = True)

        If chkList Is Nothing Then Exit Sub
        If chkList.Items.Count = 0 Then Exit Sub
        If CheckAll = False Then
            If chkList.SelectedIndex < 0 Then Exit Sub
            If chkList.SelectedIndex = 0 Then
                chkList.SetItemChecked(0, False)
            Else
                ' CheckedIndices reflects the control's current state, so each uncheck shrinks i
                ' and the loop ends once nothing is checked; i(0) is always the next still-checked
                ' index.
                Dim i As CheckedListBox.CheckedIndexCollection = chkList.CheckedIndices
                While i.Count > 0
                    chkList.SetItemChecked(i(0), False)
                End While
                chkList.SetItemChecked(chkList.SelectedIndex, True)
            End If
        Else
            If chkList.GetItemChecked(0) = True Then
                If chkList.SelectedIndex = 0 Then
                    'select All
                    Dim i As CheckedListBox.CheckedIndexCollection = chkList.CheckedIndices
                    While i.Count > 0
                        chkList.SetItemChecked(i(0), False)
                    End While
                    chkList.SetItemChecked(0, True)
                Else
                    chkList.SetItemChecked(0, False)
                End If
            End If

            ' Runs only in the multi-check branch, so an emptied group, category or multi-select
            ' result list falls back to [All].
            CheckForbidControl_Uncheck(chkList)
        End If
    End Sub
    ''' <summary>
    ''' Refers to the form's selection mode even for the group and category lists, which
    ''' fillCheckListBox calls with the default CheckAll True.
    ''' </summary>
    Private Sub CheckForbidControl_Uncheck(ByVal chkList As CheckedListBox)
        If m_AllowSelectMultipleRecord AndAlso chkList.CheckedItems.Count = 0 Then
            chkList.SetItemChecked(0, True)
        End If
    End Sub
    ''' <summary>
    ''' Two modes share the keyword box. In advanced mode the text has already moved the selection
    ''' through txtKeyword_TextChanged, so pressing Enter only checks the selected entry and clears
    ''' the box for the next code. In standard mode it queries items whose data matches the keyword
    ''' and rebuilds the result list.
    ''' </summary>
    Private Sub Search()
        If Me.txtKeyword.Text.Trim = String.Empty Then Exit Sub

        If radAdvSearch.Checked Then
            If Me.chklistItemCode.Items.Count > 0 AndAlso Me.chklistItemCode.SelectedIndex >= 0 Then
                Me.chklistItemCode.SetItemChecked(chklistItemCode.SelectedIndex, True)
                fillCheckListBox(chklistItemCode)
                Me.txtKeyword.Text = ""
                Me.txtKeyword.Focus()
            End If
            Exit Sub
        End If

        Me.chklistItemCode.Items.Clear()
        Dim ds As New DataSet

        ' The keyword is passed with each single quote doubled, and the form's item type limits
        ' the kinds of items returned.
        ds = Common.LookupItembyKeyword(VERSION _
                                        , MY_COMP_CODE _
                                        , changeSingleQuote(Me.txtKeyword.Text.Trim) _
                                        , Me.m_ItemType _
                                        )
        ' On no rows the old list stays cleared and the keyword is selected, so the next
        ' keystrokes replace it.
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtKeyword.SelectAll()
            Me.txtKeyword.Focus()
            Exit Sub
        End If
        ' [All] starts checked only when several records may be picked; in single mode the user
        ' must choose one entry.
        If m_AllowSelectMultipleRecord Then
            Me.chklistItemCode.Items.Add("[All]", CheckState.Checked)
        Else
            Me.chklistItemCode.Items.Add("[All]", CheckState.Unchecked)
        End If
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.chklistItemCode.Items.Add(ds.Tables(0).Rows(i)("Code").ToString & SEPARATOR & ds.Tables(0).Rows(i)("Name").ToString, CheckState.Unchecked)
        Next
        ' Clearing the box fires txtKeyword_TextChanged, which exits at once on empty text.
        Me.txtKeyword.Text = ""
        Me.txtKeyword.Focus()
    End Sub

#Region " Control Event "
    Private Sub SearchItem_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves under the form name, user ID and company, the same key SearchItem_Load reads back.
        SaveLayout(Me.LayoutControl1, Me.Name, USER.UserID, MY_COMP_CODE)
    End Sub
    Private Sub SearchItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' True only when a saved layout file for this user and company exists.
        Dim bLayoutLoaded As Boolean = LoadLayout(Me.LayoutControl1, Me.Name, USER.UserID, MY_COMP_CODE)

        ' The padding upgrade runs once, and the flag records that it has been done.
        If Not My.Settings.UpgFrmSearchItemPad Then
            clsUpgradePadding.UpgradePad(Me.LayoutControl1, UPG_PAD)
            My.Settings.UpgFrmSearchItemPad = True
        End If

        ' Localization is told whether a saved layout was applied.
        If bLayoutLoaded Then
            Dim m_ClsLocalization As New clsChronosLocalization(Me, True)
            m_ClsLocalization.Localize()
        Else
            ' Without a saved layout the flag is reset, so on the next open the padding upgrade
            ' runs again.
            If My.Settings.UpgFrmSearchItemPad Then
                'Do not remove this code. Please dont
                My.Settings.UpgFrmSearchItemPad = False
            End If
            Dim m_ClsLocalization As New clsChronosLocalization(Me, False)
            m_ClsLocalization.Localize()
        End If

        ' Both lists start with only [All] checked, and the form opens in standard mode with the
        ' advanced group disabled.
        LoadItemGroup()
        LoadItemCategory()
        radStdSearch.Checked = True
        Me.lycgAdvSearch.Enabled = False
        txtKeyword.Properties.Buttons.Item(0).Caption = "Search" 
    End Sub
    Private Sub SearchItem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.txtKeyword.Focus()
    End Sub
    Private Sub SearchItem_KeyPression(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Switching mode empties the result list, since its entries came from the other kind of
    ''' search. The Search button row is shown only in advanced mode.
    ''' </summary>
    Private Sub radAdvSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAdvSearch.CheckedChanged
        Me.chklistItemCode.Items.Clear()
        If radAdvSearch.Checked Then
            Me.lycgAdvSearch.Enabled = True
            Me.lySearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            Me.lycgAdvSearch.Enabled = False
            Me.lySearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub
    ''' <summary>
    ''' Fires together with radAdvSearch_CheckedChanged when the mode flips; the two handlers set
    ''' lySearch's visibility the same way.
    ''' </summary>
    Private Sub radStdSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radStdSearch.CheckedChanged
        Me.chklistItemCode.Items.Clear()
        If radStdSearch.Checked Then
            Me.lycgStdSearch.Enabled = True
            Me.lySearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Me.txtKeyword.Focus()
        Else
            Me.lycgStdSearch.Enabled = False
            Me.lySearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If
    End Sub

    Private Sub chkListCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkListCategory.KeyPress
        ' Enter in the category list moves on to the Search button, after Enter in the group list
        ' moved on to the category list.
        If CStr(e.KeyChar) = Chr(Keys.Enter) Then Me.cmdSearch.Focus()
    End Sub
    Private Sub chkListCategory_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkListCategory.KeyUp
        If e.KeyCode = Keys.Space Then
            fillCheckListBox(Me.chkListCategory)
        End If
    End Sub
    ''' <summary>
    ''' Also handles SelectedIndexChanged, so every change of selection, including one made in code,
    ''' runs the check rules.
    ''' </summary>
    Private Sub chkListCategory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkListCategory.DoubleClick, chkListCategory.SelectedIndexChanged
        fillCheckListBox(Me.chkListCategory)
    End Sub

    Private Sub chkListGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkListGroup.KeyPress
        If CStr(e.KeyChar) = Chr(Keys.Enter) Then Me.chkListCategory.Focus()
    End Sub
    Private Sub chkListGroup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkListGroup.KeyUp
        If e.KeyCode = Keys.Space Then
            fillCheckListBox(Me.chkListGroup)
        End If
    End Sub
    Private Sub chkListGroup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkListGroup.DoubleClick, chkListGroup.SelectedIndexChanged
        fillCheckListBox(Me.chkListGroup)
    End Sub

    ''' <summary>
    ''' Selecting index 0 here raises SelectedIndexChanged, so in single mode the check rules run
    ''' and leave [All] unchecked.
    ''' </summary>
    Private Sub chklistItemCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklistItemCode.GotFocus
        If Me.chklistItemCode.Items.Count > 0 Then
            Me.chklistItemCode.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Enter accepts straight away by calling the Accept handler, which exits if nothing is
    ''' checked.
    ''' </summary>
    Private Sub chklistItemCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chklistItemCode.KeyPress
        If CStr(e.KeyChar) = Chr(Keys.Enter) Then
            Me.cmdAccept.Focus()
            Me.cmdAccept_Click(sender, e)
        End If
    End Sub
    Private Sub chklistItemCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chklistItemCode.KeyUp
        If e.KeyCode = Keys.Space Then
            ' Passes the form's selection mode as CheckAll, so single mode gets the radio-group
            ' behaviour.
            fillCheckListBox(Me.chklistItemCode, m_AllowSelectMultipleRecord)
        End If
    End Sub
    Private Sub chklistItemCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklistItemCode.Leave
    End Sub
    Private Sub chklistItemCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklistItemCode.DoubleClick, chklistItemCode.SelectedIndexChanged
        fillCheckListBox(Me.chklistItemCode, m_AllowSelectMultipleRecord)
    End Sub

    ''' <summary>
    ''' Setting radStdSearch.Checked to True raises no event when it is already True, so the list is
    ''' cleared and the advanced group disabled here explicitly.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        LoadItemGroup()
        LoadItemCategory()
        radStdSearch.Checked = True
        Me.lycgAdvSearch.Enabled = False
        Me.chklistItemCode.Items.Clear()
        Me.txtKeyword.Text = ""
        txtKeyword.Properties.Buttons.Item(0).Caption = "Search"
        Me.txtKeyword.Focus()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing with Escape or the window's close box leaves bStatus untouched; only this button
        ' sets it to False.
        If Not m_SearchItemResult Is Nothing Then
            m_SearchItemResult.bStatus = False
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Turns checked groups and categories into two code lists. A checked [All] leaves its list
    ''' empty, and with [All] unchecked each checked entry's text before the separator is taken, for
    ''' example "G01 | Tools" gives "G01". Results always start with [All] checked, whatever the
    ''' selection mode.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Dim arrGroup As New ArrayList
        Dim arrCate As New ArrayList

        If Me.chkListGroup.GetItemChecked(0) Then
        Else
            For i As Integer = 0 To Me.chkListGroup.CheckedItems.Count - 1
                Dim s As String = Me.chkListGroup.CheckedItems(i).ToString
                Dim n() As String = s.Split(SEPARATOR_CHAR)

                If n.Length > 0 Then
                    arrGroup.Add(n(0).Trim)
                End If
            Next
        End If

        If Me.chkListCategory.GetItemChecked(0) Then
        Else
            For i As Integer = 0 To Me.chkListCategory.CheckedItems.Count - 1
                Dim s As String = Me.chkListCategory.CheckedItems(i).ToString
                Dim n() As String = s.Split(SEPARATOR_CHAR)

                If n.Length > 0 Then
                    arrCate.Add(n(0).Trim)
                End If
            Next
        End If
        Me.txtKeyword.Text = ""
        Me.chklistItemCode.Items.Clear()

        Dim ds As New DataSet
        ' The category list is passed before the group list, the reverse of the order they were
        ' built in.
        ds = Common.LookupItembyGroupAndCategory(VERSION _
                                                 , MY_COMP_CODE _
                                                 , arrCate _
                                                 , arrGroup _
                                                 , Me.m_ItemType _
                                                 )
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.chklistItemCode.Items.Add("[All]", CheckState.Checked)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.chklistItemCode.Items.Add(ds.Tables(0).Rows(i)("Code").ToString & SEPARATOR & ds.Tables(0).Rows(i)("Name").ToString, CheckState.Unchecked)
        Next

        Me.lycgStdSearch.Enabled = True

    End Sub
    ''' <summary>
    ''' Builds three parallel outputs from the same codes. With [All] checked every listed entry
    ''' after index 0 is taken, even unchecked ones, and other checks are ignored. Otherwise only
    ''' the checked entries are taken. For the entries "A01 | Bolt" and "B02 | Nut" the codes are
    ''' {A01, B02}, the display text is "A01, B02", and the where clause holds one ItemCode
    ''' comparison per code, joined by OR.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        If chklistItemCode.CheckedItems.Count = 0 Then Exit Sub

        Dim myWhereClause As New StringBuilder
        Dim myItemCode As New ArrayList
        Dim myItemDisplay As New StringBuilder
        Dim i As Integer

        ' [All] comes first: even with some single entries also checked, every listed item is
        ' returned.
        If chklistItemCode.GetItemChecked(0) Then
            'All item          
            For i = 1 To Me.chklistItemCode.Items.Count - 1
                Dim s As String = Me.chklistItemCode.Items(i).ToString
                Dim arr() As String = s.Split(SEPARATOR_CHAR)
                If arr.Length > 0 Then
                    myItemCode.Add(arr(0).Trim)
                    ' The separator goes in only before the second and later terms, so the clause
                    ' never starts with OR.
                    If myWhereClause.ToString <> String.Empty Then myWhereClause.Append(" OR ")
                    myWhereClause.Append(TITEM_CODE & " = " & changeSingleQuote(arr(0).Trim) & "")

                    If myItemDisplay.ToString <> String.Empty Then myItemDisplay.Append(SEPARATOR_DIPLAY)
                    myItemDisplay.Append(arr(0).Trim)
                End If
            Next
        Else
            For i = 0 To Me.chklistItemCode.CheckedItems.Count - 1
                Dim s As String = Me.chklistItemCode.CheckedItems(i).ToString
                Dim arr() As String = s.Split(SEPARATOR_CHAR)
                If arr.Length > 0 Then
                    myItemCode.Add(arr(0).Trim)
                    If myWhereClause.ToString <> String.Empty Then myWhereClause.Append(" OR ")
                    myWhereClause.Append(TITEM_CODE & " = " & changeSingleQuote(arr(0).Trim) & "")

                    If myItemDisplay.ToString <> String.Empty Then myItemDisplay.Append(SEPARATOR_DIPLAY)
                    myItemDisplay.Append(arr(0).Trim)
                End If
            Next
        End If

        ' The form closes only after the result is complete; SearchItemResults then returns it to
        ' the caller.
        m_SearchItemResult.bStatus = True
        m_SearchItemResult.arrItemCode = myItemCode
        m_SearchItemResult.strWhereClause = myWhereClause.ToString
        m_SearchItemResult.strItemDisplay = myItemDisplay.ToString

        Me.Close()
        
    End Sub
    Private Sub cmdAccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.LostFocus
    End Sub
    ''' <summary>
    ''' The keyword box's first button, captioned "Search" on Load and on Reset, runs the same
    ''' search as Enter.
    ''' </summary>
    Private Sub txtKeyword_ButtonPressed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKeyword.ButtonPressed
        Search()
    End Sub
    Private Sub txtKeyword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Enter
        Me.txtKeyword.SelectAll()
    End Sub
    Private Sub txtKeyword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.chklistItemCode.Focus()
        End If
    End Sub
    Private Sub txtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        If CStr(e.KeyChar) = Chr(Keys.Enter) Then
            ' Enter on an empty box moves focus to the result list instead of searching, so the
            ' user can move from typing to picking.
            If Me.txtKeyword.Text.Trim = String.Empty Then
                Me.chklistItemCode.Focus()
            Else
                Search()
            End If
        End If
    End Sub
    Private Sub txtKeyword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.TextChanged
        'incase user type Text on Text Filter, will focus on checklist
        'and search the row which has the same value with TextEdit --> Find Text value on checklist
        If Me.txtKeyword.Text.Trim = String.Empty Then Exit Sub
        ' Checks the entries in order, ignoring case, and selects the first one whose text
        ' contains the keyword, [All] included. SetSelected raises SelectedIndexChanged and so
        ' runs fillCheckListBox, and focus then returns to the box so typing can go on.
        For i As Integer = 0 To Me.chklistItemCode.Items.Count - 1

            Dim s As String = Me.chklistItemCode.Items(i).ToString.ToUpper
            If s.Contains(Me.txtKeyword.Text.Trim.ToUpper) Then
                Me.chklistItemCode.SetSelected(i, True)
                Me.txtKeyword.Focus() 
                Exit For
            End If
        Next

    End Sub
#End Region

#Region "Members the search uses"
    ''' <summary>The session's connection, company and user under the names the search uses.</summary>
    Private ReadOnly Property VERSION As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property MY_COMP_CODE As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property USER As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>A list entry is code, separator, name; the code is the text before SEPARATOR_CHAR.</summary>
    Private Const SEPARATOR As String = " | "
    ''' <summary>
    ''' "A01 | Bolt" splits into "A01 " and " Bolt", and the trim gives "A01". A code that itself
    ''' held | would be cut at it.
    ''' </summary>
    Private Const SEPARATOR_CHAR As Char = "|"c
    Private Const SEPARATOR_DIPLAY As String = ", "
    ''' <summary>Item code column of the where clause the search returns.</summary>
    Private Const TITEM_CODE As String = "ItemCode"
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const UPG_PAD As Integer = 2

    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function changeSingleQuote(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>
    ''' Builds the path Customization\&lt;name&gt;_&lt;user&gt;_&lt;company&gt;.xml under the
    ''' application's start-up folder, for example XtraFrmSearchItem_U1_3.xml.
    ''' </summary>
    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    ''' <summary>Keeps the search window's layout for the user.</summary>
    Private Sub SaveLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' Creates the Customization folder on first save, since saving the XML needs the folder to
        ' exist.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        lyc.SaveLayoutToXml(strFile)
    End Sub

    ''' <summary>Restores the layout the user saved; True when there was one.</summary>
    Private Function LoadLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As Boolean
        ' A missing file leaves the designer layout in place and returns False, which makes Load
        ' reset the padding flag.
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function
#End Region

End Class
