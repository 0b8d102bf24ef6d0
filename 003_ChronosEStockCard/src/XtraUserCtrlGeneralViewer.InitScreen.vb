' Prepares a DevExpress user control that shows one table's records in grids spread over tab
' pages, and sets which record command buttons are available. InitScreen opens a progress form,
' applies skins and localization, loads saved grid layouts chosen by TableName, adjusts the tabs,
' and then closes the progress form. TableName must be set before InitScreen runs, because it
' decides which layouts load and which tab is hidden. ShowProgress, InitScreen and EndProgress all
' use the svrfrmProgress field, so they must run in that order.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls


Partial Public Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents btnCustomizeAddInfo As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Defaults to the user table, so InitScreen behaves as for that table when TableName is never
    ''' assigned.
    ''' </summary>
    Dim mTableName As String = clsChronosTableObject.cChronosTable_USER
    Private srvDataSet As New DataSet
    Private srvSiteDataSet As New DataSet
    Private srvTypeDataSet As New DataSet
    Private srvxmlRow As DataRow = Nothing
    Private svrfrmProgress As XtrafrmProgress = Nothing


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property TableName() As String
        Get
            Return mTableName
        End Get
        Set(ByVal value As String)
            mTableName = value
        End Set
    End Property

    Public Sub InitScreen()
        Me.ShowProgress()

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        svrfrmProgress.SetProgressValue(25)

        ApplyDefaultSkinGridView(Me.GridViewData, Me.GridCtrlData, False, False)
        ApplyDefaultSkinGridView(Me.GridViewVoidItemList, Me.GridCtrlVoidItem, False, False)
        ApplyDefaultSkinGridView(Me.GridViewKIVItemList, Me.GridCtrlKIVItem, False, False)


        ' The customization button gets these tooltips only when the configured language is not
        ' fr-FR.
        If My.Settings.language <> "fr-FR" Then
            Me.btnCustomizeAddInfo.ToolTip = My.Resources.String_COM_Customization_Layout_ToolTip
            Me.btnCustomizeAddInfo.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        Dim loc As New clsChronosLocalization(Me, False)
        loc.Localize()

        ' A blank or whitespace-only name skips all layout loading, and the progress bar stays at
        ' 25 until it closes.
        If Me.TableName.Trim <> String.Empty Then

            ' --------------------
            ' Init list data grid
            ' --------------------
            InitGridLayout(Me.TableName)
            ReLoadXMLLayout(Me.TableName, Me.GridViewData)

            ' Non-user tables restore a layout for the void list, and only the user table restores
            ' one for the KIV list.
            If Me.TableName <> clsChronosTableObject.cChronosTable_USER Then
                ReLoadXMLLayout(Me.TableName, Me.GridViewVoidItemList)
            End If

            If Me.TableName.Trim = clsChronosTableObject.cChronosTable_USER Then
                ReLoadXMLLayout(Me.TableName, Me.GridViewKIVItemList)
            End If

            Me.GridViewData.OptionsView.ShowAutoFilterRow = True

            Me.GridViewVoidItemList.OptionsView.ShowAutoFilterRow = True

            svrfrmProgress.SetProgressValue(100)

        End If


        ' For the user table, the second tab page is hidden only when there are more than two
        ' pages.
        If Me.TableName = clsChronosTableObject.cChronosTable_USER Then
            If Me.XtraTabCtrlViewer.TabPages.Count > 2 Then
                Me.XtraTabCtrlViewer.TabPages(1).PageVisible = False
            End If
        End If

        ' Calls the tab-change handler directly with Nothing as event args, so the startup state
        ' matches a real page switch.
        XtraTabCtrlViewer_SelectedPageChanged(Me, Nothing)

        EndProgress()
    End Sub

    Protected Overridable Sub ShowProgress()
        If Me IsNot Nothing Then
            Me.Update()
        End If

        ' InitScreen's SetProgressValue calls depend on this instance existing.
        svrfrmProgress = New XtrafrmProgress(Me)
        svrfrmProgress.Show()
        svrfrmProgress.Refresh()
    End Sub

    ''' <summary>
    ''' Throws if ShowProgress did not run first, because svrfrmProgress would still be Nothing.
    ''' </summary>
    Protected Overridable Sub EndProgress()
        svrfrmProgress.Dispose()
        svrfrmProgress = Nothing
    End Sub

    Private Sub FormatControls(ByVal pIsVoidData As Boolean, Optional ByVal IsOpen As Boolean = False)


        ' Open mode shows only the Open button and returns early, leaving every button's Enabled
        ' state as it was.
        If IsOpen Then

            Me.cmdNew.Visible = False
            Me.cmdModify.Visible = False
            Me.cmdCopy.Visible = False
            Me.cmdVoid.Visible = False
            Me.cmdReuse.Visible = False
            Me.cmdOpen.Visible = True

            Exit Sub
        End If



        Me.cmdNew.Visible = True
        Me.cmdModify.Visible = True
        Me.cmdCopy.Visible = True
        Me.cmdVoid.Visible = True
        Me.cmdReuse.Visible = True
        Me.cmdOpen.Visible = False


        ' Void data allows only Reuse. Otherwise the user table allows New and Modify, and other
        ' tables allow every command except Reuse.
        If (pIsVoidData) Then

            Me.cmdNew.Enabled = False
            Me.cmdModify.Enabled = False
            Me.cmdCopy.Enabled = False
            Me.cmdVoid.Enabled = False
            Me.cmdReuse.Enabled = True

        Else
            If Me.TableName = clsChronosTableObject.cChronosTable_USER Then

                Me.cmdNew.Enabled = True
                Me.cmdModify.Enabled = True
                Me.cmdCopy.Enabled = False
                Me.cmdVoid.Enabled = False
                Me.cmdReuse.Enabled = False


            Else

                Me.cmdNew.Enabled = True
                Me.cmdModify.Enabled = True
                Me.cmdCopy.Enabled = True
                Me.cmdVoid.Enabled = True
                Me.cmdReuse.Enabled = False

            End If
        End If

    End Sub

End Class
