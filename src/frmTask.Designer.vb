<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTask
    Inherits MetroFramework.Forms.MetroForm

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
        Me.lblInfo = New MetroFramework.Controls.MetroLabel()
        Me.rndNone = New MetroFramework.Controls.MetroRadioButton()
        Me.rndExecute = New MetroFramework.Controls.MetroRadioButton()
        Me.rndExtractZip = New MetroFramework.Controls.MetroRadioButton()
        Me.btnOK = New MetroFramework.Controls.MetroButton()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(23, 64)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(190, 19)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Task after extraction:"
        '
        'rndNone
        '
        Me.rndNone.AutoSize = True
        Me.rndNone.Checked = True
        Me.rndNone.Location = New System.Drawing.Point(27, 95)
        Me.rndNone.Name = "rndNone"
        Me.rndNone.Size = New System.Drawing.Size(80, 17)
        Me.rndNone.TabIndex = 1
        Me.rndNone.TabStop = True
        Me.rndNone.Text = "None"
        Me.rndNone.UseSelectable = True
        '
        'rndExecute
        '
        Me.rndExecute.AutoSize = True
        Me.rndExecute.Location = New System.Drawing.Point(27, 120)
        Me.rndExecute.Name = "rndExecute"
        Me.rndExecute.Size = New System.Drawing.Size(80, 17)
        Me.rndExecute.TabIndex = 2
        Me.rndExecute.Text = "Execute"
        Me.rndExecute.UseSelectable = True
        '
        'rndExtractZip
        '
        Me.rndExtractZip.AutoSize = True
        Me.rndExtractZip.Location = New System.Drawing.Point(27, 145)
        Me.rndExtractZip.Name = "rndExtractZip"
        Me.rndExtractZip.Size = New System.Drawing.Size(120, 17)
        Me.rndExtractZip.TabIndex = 3
        Me.rndExtractZip.Text = "Extract (ZIP)"
        Me.rndExtractZip.UseSelectable = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(27, 180)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(95, 27)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseSelectable = True
        '
        'frmTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 230)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rndExtractZip)
        Me.Controls.Add(Me.rndExecute)
        Me.Controls.Add(Me.rndNone)
        Me.Controls.Add(Me.lblInfo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTask"
        Me.Resizable = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Task"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As MetroFramework.Controls.MetroLabel
    Friend WithEvents rndNone As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents rndExecute As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents rndExtractZip As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents btnOK As MetroFramework.Controls.MetroButton
End Class
