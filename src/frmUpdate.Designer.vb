<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.lblInfo = New MetroFramework.Controls.MetroLabel()
        Me.lstInfo = New MetroFramework.Controls.MetroTextBox()
        Me.btnNotUpdate = New MetroFramework.Controls.MetroButton()
        Me.btnUpdate = New MetroFramework.Controls.MetroButton()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(24, 64)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(339, 19)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "An update is found! Would you like to install the update?"
        '
        'lstInfo
        '
        Me.lstInfo.Lines = New String(-1) {}
        Me.lstInfo.Location = New System.Drawing.Point(24, 87)
        Me.lstInfo.MaxLength = 32767
        Me.lstInfo.Multiline = True
        Me.lstInfo.Name = "lstInfo"
        Me.lstInfo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.lstInfo.ReadOnly = True
        Me.lstInfo.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.lstInfo.SelectedText = ""
        Me.lstInfo.Size = New System.Drawing.Size(490, 61)
        Me.lstInfo.TabIndex = 1
        Me.lstInfo.UseSelectable = True
        '
        'btnNotUpdate
        '
        Me.btnNotUpdate.Location = New System.Drawing.Point(24, 156)
        Me.btnNotUpdate.Name = "btnNotUpdate"
        Me.btnNotUpdate.Size = New System.Drawing.Size(104, 33)
        Me.btnNotUpdate.TabIndex = 2
        Me.btnNotUpdate.Text = "Don't Update"
        Me.btnNotUpdate.UseSelectable = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(410, 156)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(104, 33)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseSelectable = True
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnNotUpdate)
        Me.Controls.Add(Me.lstInfo)
        Me.Controls.Add(Me.lblInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdate"
        Me.Resizable = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Update Found"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As MetroFramework.Controls.MetroLabel
    Friend WithEvents lstInfo As MetroFramework.Controls.MetroTextBox
    Friend WithEvents btnNotUpdate As MetroFramework.Controls.MetroButton
    Friend WithEvents btnUpdate As MetroFramework.Controls.MetroButton

End Class
