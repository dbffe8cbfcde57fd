<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIRFinder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIRFinder))
        Me.btnScan = New System.Windows.Forms.Button()
        Me.btnMatch = New System.Windows.Forms.Button()
        Me.txtAxeCabDir = New System.Windows.Forms.TextBox()
        Me.btnSetDir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gbwProcessFilesThread = New System.ComponentModel.BackgroundWorker()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnScan
        '
        Me.btnScan.Location = New System.Drawing.Point(718, 21)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(89, 38)
        Me.btnScan.TabIndex = 9
        Me.btnScan.Text = "Scan Computer for potential IRs"
        Me.btnScan.UseVisualStyleBackColor = True
        '
        'btnMatch
        '
        Me.btnMatch.Location = New System.Drawing.Point(13, 7)
        Me.btnMatch.Name = "btnMatch"
        Me.btnMatch.Size = New System.Drawing.Size(102, 49)
        Me.btnMatch.TabIndex = 10
        Me.btnMatch.Text = "Extract and Match AxeFX IRs"
        Me.btnMatch.UseVisualStyleBackColor = True
        '
        'txtAxeCabDir
        '
        Me.txtAxeCabDir.Location = New System.Drawing.Point(120, 30)
        Me.txtAxeCabDir.Name = "txtAxeCabDir"
        Me.txtAxeCabDir.Size = New System.Drawing.Size(416, 20)
        Me.txtAxeCabDir.TabIndex = 11
        '
        'btnSetDir
        '
        Me.btnSetDir.Location = New System.Drawing.Point(539, 30)
        Me.btnSetDir.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetDir.Name = "btnSetDir"
        Me.btnSetDir.Size = New System.Drawing.Size(26, 20)
        Me.btnSetDir.TabIndex = 12
        Me.btnSetDir.Text = "..."
        Me.btnSetDir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 605)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(819, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(804, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbwProcessFilesThread
        '
        Me.gbwProcessFilesThread.WorkerReportsProgress = True
        Me.gbwProcessFilesThread.WorkerSupportsCancellation = True
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(0, 79)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(819, 527)
        Me.txtLog.TabIndex = 15
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "AxeFX Sys Dump|*.syx"
        Me.OpenFileDialog1.Title = "Open an AxeFX System Dump"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(121, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Browse to AxeFX System Dump..."
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(609, 29)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(66, 23)
        Me.btnHelp.TabIndex = 19
        Me.btnHelp.Text = "Toggle Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'txtHelp
        '
        Me.txtHelp.BackColor = System.Drawing.Color.White
        Me.txtHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHelp.Enabled = False
        Me.txtHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.ForeColor = System.Drawing.Color.Black
        Me.txtHelp.Location = New System.Drawing.Point(327, 68)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.Size = New System.Drawing.Size(450, 440)
        Me.txtHelp.TabIndex = 18
        Me.txtHelp.Text = resources.GetString("txtHelp.Text")
        Me.txtHelp.Visible = False
        '
        'frmIRFinder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(819, 627)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnSetDir)
        Me.Controls.Add(Me.txtAxeCabDir)
        Me.Controls.Add(Me.btnMatch)
        Me.Controls.Add(Me.btnScan)
        Me.Name = "frmIRFinder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IR Finder Extractor"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnMatch As System.Windows.Forms.Button
    Friend WithEvents txtAxeCabDir As System.Windows.Forms.TextBox
    Friend WithEvents btnSetDir As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gbwProcessFilesThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox

End Class
