Imports System.Data
Imports Microsoft.Win32
''' <summary>
''' This Form permit browsing workstation available on the network
''' </summary>
''' <remarks></remarks>
Public Class XtrafrmBrowseNetworkPlace


    ''' <summary>
    ''' Starts True and only a valid Select clears it, so closing the window any other way reports a
    ''' cancel.
    ''' </summary>
    Private m_bCancel As Boolean = True    'canceled flag
    Private m_GetSelectedComputerName As String
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' User have canceled browsing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Canceled() As Boolean
        Get
            Return m_bCancel
        End Get
        Set(ByVal Value As Boolean)
            m_bCancel = Value
        End Set
    End Property
    ''' <summary>
    ''' Get the selected Computer Name under the network
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property GetSelectedComputerName() As String
        Get
            Return (m_GetSelectedComputerName)
        End Get
        Set(ByVal value As String)
            m_GetSelectedComputerName = value
        End Set
    End Property
    ''' <summary>
    ''' Initialize the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBrowseNetworkPlace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As System.Data.DataTable
        ' Localizes the designer controls before the tree is built, so the fixed node texts added
        ' below are not passed through it.
        Dim oLocalization As New clsChronosLocalization(Me, False)
        oLocalization.Localize()

        dt = New System.Data.DataTable

        dt.Columns.Add("nType")
        dt.Columns.Add("strContainer")
        dt.Columns.Add("strProvider")
        dt.Columns.Add("nDisplayType")
        dt.Columns.Add("strDisplayType")
        dt.Columns.Add("strLocalName")


        Dim nr As clsAPINetworkEnumeration.NETRESOURCE
        nr = Nothing
        ' Starts from the network root with depth 2, so rows come back with nType 0, 1 or 2.
        clsAPINetworkEnumeration.EnumerateResources(nr, 2, dt, String.Empty)
        ' With no rows nothing is added, not even the root node, and the tree stays empty.
        If Not (dt.Rows.Count = 0) Then

            Me.PopulateTreeView(dt)

        End If
        lblCurrentWkstn.Text = System.Environment.MachineName
    End Sub
    ''' <summary>
    ''' Load the tree from the network
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub PopulateTreeView(ByVal dt As System.Data.DataTable)


        Dim rootNode As TreeNode
        'create the first node in the tree
        rootNode = New TreeNode("Microsoft Networks")
        tvNetWorkPlace.Nodes.Add(rootNode)
        Dim rows As DataRow() = dt.Select("ndisplaytype= 1")

        Dim row As DataRow
        For Each row In rows
            Dim rootNode1 As TreeNode
            rootNode1 = New TreeNode(row("strProvider").ToString)
            ' Children are matched by strContainer equal to the parent's strProvider; quotes are
            ' doubled so a name with an apostrophe stays a valid Select literal.
            Dim rows1 As DataRow() = dt.Select("ndisplaytype= 2" _
                         & " AND strContainer = '" & row("strProvider").ToString.Replace("'", "''") & "'")

            Dim row1 As DataRow
            For Each row1 In rows1
                Dim rootNode11 As TreeNode
                rootNode11 = New TreeNode(row1("strProvider").ToString)
                Dim rows11 As DataRow() = dt.Select("ndisplaytype= 3" _
                             & " AND strContainer = '" & row1("strProvider").ToString.Replace("'", "''") & "'")

                Dim row11 As DataRow
                For Each row11 In rows11
                    ' Leading backslashes are stripped, so "\\SERVER" shows and is returned as
                    ' "SERVER".
                    Dim newnode As New TreeNode(row11("strProvider").ToString.Replace("\", "").Trim)
                    ' This tag is the only thing cmdSelect accepts as a computer.
                    newnode.Tag = "COMPUTER"

                    rootNode11.Nodes.Add(newnode)
                Next row11
                rootNode1.Nodes.Add(rootNode11)
            Next row1
            ' Nodes(0) is the root node added above.
            Me.tvNetWorkPlace.Nodes(0).Nodes().Add(rootNode1)
        Next row

    End Sub
    ''' <summary>
    ''' Select the computer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        'check the correct tag has been set
        If Not (Me.tvNetWorkPlace.SelectedNode Is Nothing) Then
            ' Groups and the root carry no tag, so picking one shows a message and keeps the
            ' dialog open.
            If Not (Me.tvNetWorkPlace.SelectedNode.Tag Is Nothing) AndAlso Me.tvNetWorkPlace.SelectedNode.Tag.ToString = "COMPUTER" Then
                m_GetSelectedComputerName = Me.tvNetWorkPlace.SelectedNode.Text
                ' Cleared before Close so a caller reading Canceled after ShowDialog sees the
                ' selection.
                m_bCancel = False
                Me.Close()
            Else
                lblInfo.Text = Me.tvNetWorkPlace.SelectedNode.Text & My.Resources.Msg_BROWSENETWORKPLACE_NOT_VALID_WORKSTATION_PC
                Return
            End If

        End If

    End Sub
    ''' <summary>
    ''' Cancel the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Canceled is left as is, so it stays True.
        m_GetSelectedComputerName = String.Empty
        Me.Close()
    End Sub

End Class
