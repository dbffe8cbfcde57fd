<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Me.btnTextChanger = New System.Windows.Forms.Button
        Me.btnIRFinder = New System.Windows.Forms.Button
        Me.btnQuit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnTextChanger
        '
        Me.btnTextChanger.Location = New System.Drawing.Point(0, 1)
        Me.btnTextChanger.Name = "btnTextChanger"
        Me.btnTextChanger.Size = New System.Drawing.Size(224, 46)
        Me.btnTextChanger.TabIndex = 0
        Me.btnTextChanger.Text = "AxeEdit Text Changer"
        Me.btnTextChanger.UseVisualStyleBackColor = True
        '
        'btnIRFinder
        '
        Me.btnIRFinder.Location = New System.Drawing.Point(0, 47)
        Me.btnIRFinder.Name = "btnIRFinder"
        Me.btnIRFinder.Size = New System.Drawing.Size(224, 46)
        Me.btnIRFinder.TabIndex = 1
        Me.btnIRFinder.Text = "IR Finder and Extractor"
        Me.btnIRFinder.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnQuit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuit.Location = New System.Drawing.Point(0, 93)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(224, 46)
        Me.btnQuit.TabIndex = 2
        Me.btnQuit.Text = "Quit!"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'frmMenu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(224, 139)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnIRFinder)
        Me.Controls.Add(Me.btnTextChanger)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxeFX Util  v01.01"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTextChanger As System.Windows.Forms.Button
    Friend WithEvents btnIRFinder As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
End Class
