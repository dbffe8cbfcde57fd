<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAxeEditTE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAxeEditTE))
        Me.dgAmp = New System.Windows.Forms.DataGridView()
        Me.DevTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrigValDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsNames = New System.Data.DataSet()
        Me.Names = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.dgCab = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgMic = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDrive = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnWriteProfile = New System.Windows.Forms.Button()
        Me.dgToneStack = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgGlobal = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOpenProfile = New System.Windows.Forms.Button()
        Me.btnOpenCustom = New System.Windows.Forms.Button()
        Me.chkCapitalise = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.dgAmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Names, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDrive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgToneStack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgGlobal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgAmp
        '
        Me.dgAmp.AllowUserToAddRows = False
        Me.dgAmp.AllowUserToDeleteRows = False
        Me.dgAmp.AutoGenerateColumns = False
        Me.dgAmp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAmp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DevTypeDataGridViewTextBoxColumn, Me.OrigValDataGridViewTextBoxColumn, Me.NewValDataGridViewTextBoxColumn})
        Me.dgAmp.DataMember = "Names"
        Me.dgAmp.DataSource = Me.dsNames
        Me.dgAmp.Location = New System.Drawing.Point(12, 35)
        Me.dgAmp.Name = "dgAmp"
        Me.dgAmp.Size = New System.Drawing.Size(308, 649)
        Me.dgAmp.TabIndex = 2
        '
        'DevTypeDataGridViewTextBoxColumn
        '
        Me.DevTypeDataGridViewTextBoxColumn.DataPropertyName = "DevType"
        Me.DevTypeDataGridViewTextBoxColumn.HeaderText = "DevType"
        Me.DevTypeDataGridViewTextBoxColumn.Name = "DevTypeDataGridViewTextBoxColumn"
        Me.DevTypeDataGridViewTextBoxColumn.Visible = False
        '
        'OrigValDataGridViewTextBoxColumn
        '
        Me.OrigValDataGridViewTextBoxColumn.DataPropertyName = "origVal"
        Me.OrigValDataGridViewTextBoxColumn.HeaderText = "origVal"
        Me.OrigValDataGridViewTextBoxColumn.Name = "OrigValDataGridViewTextBoxColumn"
        '
        'NewValDataGridViewTextBoxColumn
        '
        Me.NewValDataGridViewTextBoxColumn.DataPropertyName = "newVal"
        Me.NewValDataGridViewTextBoxColumn.HeaderText = "newVal"
        Me.NewValDataGridViewTextBoxColumn.Name = "NewValDataGridViewTextBoxColumn"
        '
        'dsNames
        '
        Me.dsNames.DataSetName = "dsNames"
        Me.dsNames.Tables.AddRange(New System.Data.DataTable() {Me.Names})
        '
        'Names
        '
        Me.Names.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.Names.TableName = "Names"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Type"
        Me.DataColumn1.ColumnName = "DevType"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Orig Name"
        Me.DataColumn2.ColumnName = "origVal"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "New Name"
        Me.DataColumn3.ColumnName = "newVal"
        '
        'dgCab
        '
        Me.dgCab.AllowUserToAddRows = False
        Me.dgCab.AllowUserToDeleteRows = False
        Me.dgCab.AutoGenerateColumns = False
        Me.dgCab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgCab.DataMember = "Names"
        Me.dgCab.DataSource = Me.dsNames
        Me.dgCab.Location = New System.Drawing.Point(667, 35)
        Me.dgCab.Name = "dgCab"
        Me.dgCab.Size = New System.Drawing.Size(308, 214)
        Me.dgCab.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DevType"
        Me.DataGridViewTextBoxColumn1.HeaderText = "DevType"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "origVal"
        Me.DataGridViewTextBoxColumn2.HeaderText = "origVal"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "newVal"
        Me.DataGridViewTextBoxColumn3.HeaderText = "newVal"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'dgMic
        '
        Me.dgMic.AllowUserToAddRows = False
        Me.dgMic.AllowUserToDeleteRows = False
        Me.dgMic.AutoGenerateColumns = False
        Me.dgMic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgMic.DataMember = "Names"
        Me.dgMic.DataSource = Me.dsNames
        Me.dgMic.Location = New System.Drawing.Point(667, 276)
        Me.dgMic.Name = "dgMic"
        Me.dgMic.Size = New System.Drawing.Size(308, 193)
        Me.dgMic.TabIndex = 4
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DevType"
        Me.DataGridViewTextBoxColumn4.HeaderText = "DevType"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "origVal"
        Me.DataGridViewTextBoxColumn5.HeaderText = "origVal"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "newVal"
        Me.DataGridViewTextBoxColumn6.HeaderText = "newVal"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'dgDrive
        '
        Me.dgDrive.AllowUserToAddRows = False
        Me.dgDrive.AllowUserToDeleteRows = False
        Me.dgDrive.AutoGenerateColumns = False
        Me.dgDrive.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDrive.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.dgDrive.DataMember = "Names"
        Me.dgDrive.DataSource = Me.dsNames
        Me.dgDrive.Location = New System.Drawing.Point(667, 491)
        Me.dgDrive.Name = "dgDrive"
        Me.dgDrive.Size = New System.Drawing.Size(308, 193)
        Me.dgDrive.TabIndex = 5
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "DevType"
        Me.DataGridViewTextBoxColumn7.HeaderText = "DevType"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "origVal"
        Me.DataGridViewTextBoxColumn8.HeaderText = "origVal"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "newVal"
        Me.DataGridViewTextBoxColumn9.HeaderText = "newVal"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'btnWriteProfile
        '
        Me.btnWriteProfile.Location = New System.Drawing.Point(326, 6)
        Me.btnWriteProfile.Name = "btnWriteProfile"
        Me.btnWriteProfile.Size = New System.Drawing.Size(75, 23)
        Me.btnWriteProfile.TabIndex = 6
        Me.btnWriteProfile.Text = "Write Profile"
        Me.btnWriteProfile.UseVisualStyleBackColor = True
        '
        'dgToneStack
        '
        Me.dgToneStack.AllowUserToAddRows = False
        Me.dgToneStack.AllowUserToDeleteRows = False
        Me.dgToneStack.AutoGenerateColumns = False
        Me.dgToneStack.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgToneStack.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.dgToneStack.DataMember = "Names"
        Me.dgToneStack.DataSource = Me.dsNames
        Me.dgToneStack.Location = New System.Drawing.Point(326, 35)
        Me.dgToneStack.Name = "dgToneStack"
        Me.dgToneStack.Size = New System.Drawing.Size(308, 434)
        Me.dgToneStack.TabIndex = 7
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "DevType"
        Me.DataGridViewTextBoxColumn10.HeaderText = "DevType"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "origVal"
        Me.DataGridViewTextBoxColumn11.HeaderText = "origVal"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "newVal"
        Me.DataGridViewTextBoxColumn12.HeaderText = "newVal"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'dgGlobal
        '
        Me.dgGlobal.AllowUserToAddRows = False
        Me.dgGlobal.AllowUserToDeleteRows = False
        Me.dgGlobal.AutoGenerateColumns = False
        Me.dgGlobal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGlobal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15})
        Me.dgGlobal.DataMember = "Names"
        Me.dgGlobal.DataSource = Me.dsNames
        Me.dgGlobal.Location = New System.Drawing.Point(326, 491)
        Me.dgGlobal.Name = "dgGlobal"
        Me.dgGlobal.Size = New System.Drawing.Size(308, 193)
        Me.dgGlobal.TabIndex = 8
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "DevType"
        Me.DataGridViewTextBoxColumn13.HeaderText = "DevType"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "origVal"
        Me.DataGridViewTextBoxColumn14.HeaderText = "origVal"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "newVal"
        Me.DataGridViewTextBoxColumn15.HeaderText = "newVal"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'btnOpenProfile
        '
        Me.btnOpenProfile.Location = New System.Drawing.Point(12, 6)
        Me.btnOpenProfile.Name = "btnOpenProfile"
        Me.btnOpenProfile.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenProfile.TabIndex = 9
        Me.btnOpenProfile.Text = "Open Profile"
        Me.btnOpenProfile.UseVisualStyleBackColor = True
        '
        'btnOpenCustom
        '
        Me.btnOpenCustom.Location = New System.Drawing.Point(93, 6)
        Me.btnOpenCustom.Name = "btnOpenCustom"
        Me.btnOpenCustom.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenCustom.TabIndex = 10
        Me.btnOpenCustom.Text = "Open Custom"
        Me.btnOpenCustom.UseVisualStyleBackColor = True
        '
        'chkCapitalise
        '
        Me.chkCapitalise.AutoSize = True
        Me.chkCapitalise.Location = New System.Drawing.Point(179, 10)
        Me.chkCapitalise.Name = "chkCapitalise"
        Me.chkCapitalise.Size = New System.Drawing.Size(110, 16)
        Me.chkCapitalise.TabIndex = 11
        Me.chkCapitalise.Text = "Capitalise Other Text"
        Me.chkCapitalise.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtHelp
        '
        Me.txtHelp.BackColor = System.Drawing.Color.White
        Me.txtHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHelp.Enabled = False
        Me.txtHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.ForeColor = System.Drawing.Color.Black
        Me.txtHelp.Location = New System.Drawing.Point(496, 35)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.Size = New System.Drawing.Size(450, 359)
        Me.txtHelp.TabIndex = 12
        Me.txtHelp.Text = resources.GetString("txtHelp.Text")
        Me.txtHelp.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(470, 6)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(66, 23)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "Toggle Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmAxeEditTE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(985, 696)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.chkCapitalise)
        Me.Controls.Add(Me.btnOpenCustom)
        Me.Controls.Add(Me.btnOpenProfile)
        Me.Controls.Add(Me.dgGlobal)
        Me.Controls.Add(Me.dgToneStack)
        Me.Controls.Add(Me.btnWriteProfile)
        Me.Controls.Add(Me.dgDrive)
        Me.Controls.Add(Me.dgAmp)
        Me.Controls.Add(Me.dgMic)
        Me.Controls.Add(Me.dgCab)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAxeEditTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxeEdit Text Editor"
        CType(Me.dgAmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Names, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDrive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgToneStack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgGlobal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgAmp As System.Windows.Forms.DataGridView
    Friend WithEvents Names As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DevTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrigValDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents dsNames As System.Data.DataSet
    Friend WithEvents dgCab As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgMic As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDrive As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnWriteProfile As System.Windows.Forms.Button
    Friend WithEvents dgToneStack As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgGlobal As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOpenProfile As System.Windows.Forms.Button
    Friend WithEvents btnOpenCustom As System.Windows.Forms.Button
    Friend WithEvents chkCapitalise As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
