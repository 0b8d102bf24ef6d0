Partial Class XtraFrmReportDesigner

    ''' <summary>What clsDocumentLibrary.Save returns when a relation row can't be saved.</summary>
    Public Const m_SaveFailed As String = "Fail to save document relation table."
    ''' <summary>What a save returns when another user holds the document.</summary>
    Public Const m_Locked As String = "Document is locked."

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The design panel fills the window; the skin components are read at Load.</summary>
    Private Sub InitializeComponent()
        Me.XrDesignPanel1 = New DevExpress.XtraReports.UserDesigner.XRDesignPanel
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel
        Me.DefaultBarAndDockingController1 = New DevExpress.XtraBars.DefaultBarAndDockingController
        Me.SuspendLayout()
        '
        'XrDesignPanel1
        '
        Me.XrDesignPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XrDesignPanel1.Name = "XrDesignPanel1"
        '
        'XtraFrmReportDesigner
        '
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.Controls.Add(Me.XrDesignPanel1)
        Me.Name = "XtraFrmReportDesigner"
        Me.Text = "Document Designer"
        AddHandler Me.Load, AddressOf Me.XtraFrmReportDesigner_Load
        Me.ResumeLayout(False)
    End Sub

End Class
