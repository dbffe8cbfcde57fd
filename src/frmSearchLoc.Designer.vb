<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchLoc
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Drive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DriveType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsDrives = New System.Data.DataSet()
        Me.tblDrives1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.Data = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.btnSetDir = New System.Windows.Forms.Button()
        Me.txtIRDirRoot = New System.Windows.Forms.TextBox()
        Me.btnStartScan = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblSrch = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblDrives1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Drive, Me.DriveType, Me.Sel, Me.DataGridViewTextBoxColumn1})
        Me.DataGridView1.DataMember = "tblDrives"
        Me.DataGridView1.DataSource = Me.dsDrives
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(356, 336)
        Me.DataGridView1.TabIndex = 0
        '
        'Drive
        '
        Me.Drive.DataPropertyName = "Drive"
        Me.Drive.FillWeight = 20.0!
        Me.Drive.HeaderText = "Drive"
        Me.Drive.MinimumWidth = 75
        Me.Drive.Name = "Drive"
        Me.Drive.ReadOnly = True
        Me.Drive.Width = 75
        '
        'DriveType
        '
        Me.DriveType.DataPropertyName = "DriveType"
        Me.DriveType.FillWeight = 70.0!
        Me.DriveType.HeaderText = "DriveType"
        Me.DriveType.MinimumWidth = 50
        Me.DriveType.Name = "DriveType"
        Me.DriveType.ReadOnly = True
        Me.DriveType.Width = 150
        '
        'Sel
        '
        Me.Sel.DataPropertyName = "Select"
        Me.Sel.FillWeight = 10.0!
        Me.Sel.HeaderText = "Select"
        Me.Sel.MinimumWidth = 50
        Me.Sel.Name = "Sel"
        Me.Sel.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Data"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Data"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'dsDrives
        '
        Me.dsDrives.DataSetName = "dsDrives"
        Me.dsDrives.Tables.AddRange(New System.Data.DataTable() {Me.tblDrives1})
        '
        'tblDrives1
        '
        Me.tblDrives1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.Data, Me.DataColumn3})
        Me.tblDrives1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"Drive"}, True)})
        Me.tblDrives1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.tblDrives1.TableName = "tblDrives"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "Drive"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Select"
        Me.DataColumn2.DataType = GetType(Boolean)
        Me.DataColumn2.DefaultValue = True
        '
        'Data
        '
        Me.Data.ColumnName = "Data"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "DriveType"
        '
        'btnSetDir
        '
        Me.btnSetDir.Location = New System.Drawing.Point(338, 383)
        Me.btnSetDir.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetDir.Name = "btnSetDir"
        Me.btnSetDir.Size = New System.Drawing.Size(26, 20)
        Me.btnSetDir.TabIndex = 14
        Me.btnSetDir.Text = "..."
        Me.btnSetDir.UseVisualStyleBackColor = True
        '
        'txtIRDirRoot
        '
        Me.txtIRDirRoot.Location = New System.Drawing.Point(12, 384)
        Me.txtIRDirRoot.Name = "txtIRDirRoot"
        Me.txtIRDirRoot.Size = New System.Drawing.Size(323, 20)
        Me.txtIRDirRoot.TabIndex = 13
        '
        'btnStartScan
        '
        Me.btnStartScan.Location = New System.Drawing.Point(293, 437)
        Me.btnStartScan.Name = "btnStartScan"
        Me.btnStartScan.Size = New System.Drawing.Size(75, 40)
        Me.btnStartScan.TabIndex = 15
        Me.btnStartScan.Text = "Start Scan!"
        Me.btnStartScan.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 368)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(321, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "OR Scan FROM this directory only:  (make empty to search above)"
        '
        'lblSrch
        '
        Me.lblSrch.Location = New System.Drawing.Point(9, 451)
        Me.lblSrch.Name = "lblSrch"
        Me.lblSrch.Size = New System.Drawing.Size(278, 13)
        Me.lblSrch.TabIndex = 19
        Me.lblSrch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 407)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(277, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "(Use this if you KNOW where all of your IRs are -quicker!)"
        '
        'frmSearchLoc
        '
        Me.AcceptButton = Me.btnStartScan
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(381, 488)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSrch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnStartScan)
        Me.Controls.Add(Me.btnSetDir)
        Me.Controls.Add(Me.txtIRDirRoot)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmSearchLoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Locations:"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsDrives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblDrives1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents dsDrives As System.Data.DataSet
    Friend WithEvents tblDrives1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents Data As System.Data.DataColumn
    Friend WithEvents btnSetDir As System.Windows.Forms.Button
    Friend WithEvents txtIRDirRoot As System.Windows.Forms.TextBox
    Friend WithEvents btnStartScan As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Drive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DriveType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblSrch As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
