<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlSampleDBInstall
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcSample = New DevExpress.XtraGrid.GridControl()
        Me.gvSample = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdInstalSample = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSampleHeader = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.DownloadProgress = New DevExpress.XtraEditors.ProgressBarControl()
        Me.backworkderdownload = New System.ComponentModel.BackgroundWorker()
        Me.lblDownload = New DevExpress.XtraEditors.LabelControl()
        Me.lblPercent = New DevExpress.XtraEditors.LabelControl()
        Me.cmdGetSample = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownloadProgress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcSample
        '
        Me.gcSample.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcSample.Location = New System.Drawing.Point(16, 73)
        Me.gcSample.MainView = Me.gvSample
        Me.gcSample.Name = "gcSample"
        Me.gcSample.Size = New System.Drawing.Size(568, 227)
        Me.gcSample.TabIndex = 0
        Me.gcSample.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSample})
        '
        'gvSample
        '
        Me.gvSample.GridControl = Me.gcSample
        Me.gvSample.Name = "gvSample"
        '
        'cmdInstalSample
        '
        Me.cmdInstalSample.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInstalSample.Location = New System.Drawing.Point(460, 316)
        Me.cmdInstalSample.Name = "cmdInstalSample"
        Me.cmdInstalSample.Size = New System.Drawing.Size(124, 23)
        Me.cmdInstalSample.TabIndex = 1
        Me.cmdInstalSample.Text = "Install Sample Data"
        '
        'lblSampleHeader
        '
        Me.lblSampleHeader.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleHeader.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblSampleHeader.Appearance.Options.UseFont = True
        Me.lblSampleHeader.Appearance.Options.UseForeColor = True
        Me.lblSampleHeader.Location = New System.Drawing.Point(16, 51)
        Me.lblSampleHeader.Name = "lblSampleHeader"
        Me.lblSampleHeader.Size = New System.Drawing.Size(244, 16)
        Me.lblSampleHeader.TabIndex = 2
        Me.lblSampleHeader.Text = "List of sample data on the website:"
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Appearance.Options.UseForeColor = True
        Me.lblStatus.Location = New System.Drawing.Point(16, 284)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 3
        '
        'DownloadProgress
        '
        Me.DownloadProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownloadProgress.Location = New System.Drawing.Point(16, 319)
        Me.DownloadProgress.Name = "DownloadProgress"
        Me.DownloadProgress.Size = New System.Drawing.Size(377, 18)
        Me.DownloadProgress.TabIndex = 6
        '
        'backworkderdownload
        '
        Me.backworkderdownload.WorkerReportsProgress = True
        Me.backworkderdownload.WorkerSupportsCancellation = True
        '
        'lblDownload
        '
        Me.lblDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDownload.Location = New System.Drawing.Point(16, 306)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(81, 13)
        Me.lblDownload.TabIndex = 7
        Me.lblDownload.Text = "Processing: File 1"
        '
        'lblPercent
        '
        Me.lblPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent.Location = New System.Drawing.Point(399, 319)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(0, 13)
        Me.lblPercent.TabIndex = 8
        Me.lblPercent.Text = "0%"
        '
        'cmdGetSample
        '
        Me.cmdGetSample.Location = New System.Drawing.Point(16, 13)
        Me.cmdGetSample.Name = "cmdGetSample"
        Me.cmdGetSample.Size = New System.Drawing.Size(124, 23)
        Me.cmdGetSample.TabIndex = 9
        Me.cmdGetSample.Text = "Get Sample Data"
        '
        'XtraUserCtrlSampleDBInstall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdGetSample)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblDownload)
        Me.Controls.Add(Me.DownloadProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblSampleHeader)
        Me.Controls.Add(Me.cmdInstalSample)
        Me.Controls.Add(Me.gcSample)
        Me.Name = "XtraUserCtrlSampleDBInstall"
        Me.Size = New System.Drawing.Size(599, 354)
        CType(Me.gcSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownloadProgress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gcSample As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSample As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdInstalSample As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblSampleHeader As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DownloadProgress As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents backworkderdownload As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblDownload As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPercent As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdGetSample As DevExpress.XtraEditors.SimpleButton

End Class
