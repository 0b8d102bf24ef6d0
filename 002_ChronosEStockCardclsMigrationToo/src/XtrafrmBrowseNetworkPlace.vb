' Dialog that shows the network's computers in a tree and returns the one the user picks. On load
' it fills a DataTable with GetEnunNet down to depth 2 and builds provider, domain and PC nodes
' from the rows. Only PC nodes are tagged, and Select accepts only tagged nodes: it stores the
' name and clears Canceled before closing. Callers read Canceled and GetSelectedComputerName after
' the form closes.
Imports DevExpress.LookAndFeel

Public Class XtrafrmBrowseNetworkPlace
    Dim SQLComputerName As String
    ''' <summary>
    ''' Starts as True, so closing the form any way other than a successful Select reports it as
    ''' canceled.
    ''' </summary>
    Dim m_Canceled As Boolean = True
    Public Property Canceled() As Boolean
        Get
            Return m_Canceled
        End Get
        Set(ByVal value As Boolean)
            m_Canceled = value
        End Set
    End Property
    Public Property GetSelectedComputerName() As String
        Get
            Return SQLComputerName
        End Get
        Set(ByVal value As String)
            SQLComputerName = value
        End Set
    End Property


    Private Sub XtrafrmBrowseNetworkPlace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        LookAndFeel.SkinName = General.g_strSkinName
        LookAndFeel.UseDefaultLookAndFeel = False

        Dim dt As New DataTable
        ' The columns have no type and hold text, which is why the filters in BuildNetWorkList
        ' compare LevelNum with quoted values such as '0'.
        dt.Columns.Add("LevelNum")
        dt.Columns.Add("Provider")
        dt.Columns.Add("DomainName")
        dt.Columns.Add("PCName")
        dt.Columns.Add("Resource")
        dt.Columns.Add("RType")
        Dim t As New NETRESOURCE
        ' An empty StartDom begins at the network root. The limit of 2 stops the walk at PCs, so
        ' no share rows are produced.
        EnumNet.GetEnunNet(t, 2, dt, String.Empty)

        ' When nothing was enumerated, the tree stays empty, without even the root node.
        If dt.Rows.Count <> 0 Then
            BuildNetWorkList(dt)
        End If
        lblCurrentWkstn.Text = Environment.MachineName
    End Sub
    Private Sub BuildNetWorkList(ByVal dt As DataTable)

        Dim rootNode As TreeNode
        rootNode = New TreeNode("My Network Place")
        tvNetWorkPlace.Nodes.Add(rootNode)

        Dim nodeDomRows() As DataRow
        Dim nodePCRows() As DataRow
        nodeDomRows = dt.Select("LevelNum='0' ")
        '---- Populate all Provider(s) node
        For Each nodeDomRow As DataRow In nodeDomRows
            ' From here on, rootNode refers to the current provider node, which is attached under
            ' the fixed root node through Nodes(0).
            rootNode = New TreeNode(nodeDomRow("Provider").ToString)
            '---- Populate all Domain(s) node
            For Each nodePCRow As DataRow In dt.Select("levelNum='1' and Provider='" & nodeDomRow("Provider").ToString.Replace("'", "''") & "'")
                Dim subNode As TreeNode
                subNode = New TreeNode(nodePCRow("DomainName").ToString)
                '---- Populate all PC(s)
                For Each PCRow As DataRow In dt.Select("levelNum='2' and DomainName='" & nodePCRow("DomainName").ToString.Replace("'", "''") & "'")
                    Dim nd As TreeNode
                    ' PC names arrive in UNC form, so "\\SRV01" becomes "SRV01".
                    nd = New TreeNode(PCRow("PCName").ToString.Replace("\\", "").Trim)
                    ' The "PC" tag is the only marker cmdSelect_Click accepts.
                    nd.Tag = "PC"
                    subNode.Nodes.Add(nd)

                Next
                rootNode.Nodes.Add(subNode)
            Next
            tvNetWorkPlace.Nodes(0).Nodes.Add(rootNode)
        Next



    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        If tvNetWorkPlace.SelectedNode Is Nothing Then Exit Sub
        ' The root, provider and domain nodes have no tag, so choosing one shows a message and
        ' keeps the dialog open.
        If Not tvNetWorkPlace.SelectedNode.Tag Is Nothing AndAlso tvNetWorkPlace.SelectedNode.Tag.ToString = "PC" Then
            SQLComputerName = tvNetWorkPlace.SelectedNode.Text

            m_Canceled = False
            Me.Close()
        Else
            lblInfo.Text = tvNetWorkPlace.SelectedNode.Text & " is not a valid workstation/PC."
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Leaves Canceled as it is, so a caller still sees it as True unless an earlier Select has
        ' already cleared it.
        SQLComputerName = String.Empty

        Me.Close()
    End Sub
End Class
