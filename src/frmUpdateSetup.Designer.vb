<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateSetup))
        Me.picSafe = New MetroFramework.Controls.MetroPanel()
        Me.rndSafe = New MetroFramework.Controls.MetroRadioButton()
        Me.rndSafe2 = New MetroFramework.Controls.MetroRadioButton()
        Me.picSafe2 = New MetroFramework.Controls.MetroPanel()
        Me.picUnsafe = New MetroFramework.Controls.MetroPanel()
        Me.rndUnsafe = New MetroFramework.Controls.MetroRadioButton()
        Me.MetroPanel1 = New MetroFramework.Controls.MetroPanel()
        Me.rndBeta = New MetroFramework.Controls.MetroRadioButton()
        Me.btnOK = New MetroFramework.Controls.MetroButton()
        Me.SuspendLayout()
        '
        'picSafe
        '
        Me.picSafe.BackgroundImage = CType(resources.GetObject("picSafe.BackgroundImage"), System.Drawing.Image)
        Me.picSafe.HorizontalScrollbarBarColor = True
        Me.picSafe.HorizontalScrollbarHighlightOnWheel = False
        Me.picSafe.HorizontalScrollbarSize = 10
        Me.picSafe.Location = New System.Drawing.Point(12, 57)
        Me.picSafe.Name = "picSafe"
        Me.picSafe.Size = New System.Drawing.Size(70, 69)
        Me.picSafe.TabIndex = 0
        Me.picSafe.VerticalScrollbarBarColor = True
        Me.picSafe.VerticalScrollbarHighlightOnWheel = False
        Me.picSafe.VerticalScrollbarSize = 10
        '
        'rndSafe
        '
        Me.rndSafe.AutoSize = True
        Me.rndSafe.Location = New System.Drawing.Point(87, 97)
        Me.rndSafe.Name = "rndSafe"
        Me.rndSafe.Size = New System.Drawing.Size(114, 15)
        Me.rndSafe.TabIndex = 1
        Me.rndSafe.Text = "Install all updates"
        Me.rndSafe.UseSelectable = True
        '
        'rndSafe2
        '
        Me.rndSafe2.AutoSize = True
        Me.rndSafe2.Location = New System.Drawing.Point(87, 147)
        Me.rndSafe2.Name = "rndSafe2"
        Me.rndSafe2.Size = New System.Drawing.Size(181, 15)
        Me.rndSafe2.TabIndex = 2
        Me.rndSafe2.Text = "Install important updates only"
        Me.rndSafe2.UseSelectable = True
        '
        'picSafe2
        '
        Me.picSafe2.BackgroundImage = CType(resources.GetObject("picSafe2.BackgroundImage"), System.Drawing.Image)
        Me.picSafe2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSafe2.HorizontalScrollbarBarColor = True
        Me.picSafe2.HorizontalScrollbarHighlightOnWheel = False
        Me.picSafe2.HorizontalScrollbarSize = 10
        Me.picSafe2.Location = New System.Drawing.Point(38, 132)
        Me.picSafe2.Name = "picSafe2"
        Me.picSafe2.Size = New System.Drawing.Size(43, 40)
        Me.picSafe2.TabIndex = 2
        Me.picSafe2.VerticalScrollbarBarColor = True
        Me.picSafe2.VerticalScrollbarHighlightOnWheel = False
        Me.picSafe2.VerticalScrollbarSize = 10
        '
        'picUnsafe
        '
        Me.picUnsafe.BackgroundImage = CType(resources.GetObject("picUnsafe.BackgroundImage"), System.Drawing.Image)
        Me.picUnsafe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picUnsafe.HorizontalScrollbarBarColor = True
        Me.picUnsafe.HorizontalScrollbarHighlightOnWheel = False
        Me.picUnsafe.HorizontalScrollbarSize = 10
        Me.picUnsafe.Location = New System.Drawing.Point(38, 178)
        Me.picUnsafe.Name = "picUnsafe"
        Me.picUnsafe.Size = New System.Drawing.Size(43, 40)
        Me.picUnsafe.TabIndex = 3
        Me.picUnsafe.VerticalScrollbarBarColor = True
        Me.picUnsafe.VerticalScrollbarHighlightOnWheel = False
        Me.picUnsafe.VerticalScrollbarSize = 10
        '
        'rndUnsafe
        '
        Me.rndUnsafe.AutoSize = True
        Me.rndUnsafe.Location = New System.Drawing.Point(87, 192)
        Me.rndUnsafe.Name = "rndUnsafe"
        Me.rndUnsafe.Size = New System.Drawing.Size(116, 15)
        Me.rndUnsafe.TabIndex = 4
        Me.rndUnsafe.Text = "Install no updates"
        Me.rndUnsafe.UseSelectable = True
        '
        'MetroPanel1
        '
        Me.MetroPanel1.BackgroundImage = CType(resources.GetObject("MetroPanel1.BackgroundImage"), System.Drawing.Image)
        Me.MetroPanel1.HorizontalScrollbarBarColor = True
        Me.MetroPanel1.HorizontalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.HorizontalScrollbarSize = 10
        Me.MetroPanel1.Location = New System.Drawing.Point(12, 250)
        Me.MetroPanel1.Name = "MetroPanel1"
        Me.MetroPanel1.Size = New System.Drawing.Size(70, 69)
        Me.MetroPanel1.TabIndex = 4
        Me.MetroPanel1.VerticalScrollbarBarColor = True
        Me.MetroPanel1.VerticalScrollbarHighlightOnWheel = False
        Me.MetroPanel1.VerticalScrollbarSize = 10
        '
        'rndBeta
        '
        Me.rndBeta.AutoSize = True
        Me.rndBeta.Location = New System.Drawing.Point(87, 277)
        Me.rndBeta.Name = "rndBeta"
        Me.rndBeta.Size = New System.Drawing.Size(126, 15)
        Me.rndBeta.TabIndex = 5
        Me.rndBeta.Text = "Install beta versions"
        Me.rndBeta.UseSelectable = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(90, 343)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 27)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseSelectable = True
        '
        'frmUpdateSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 393)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rndBeta)
        Me.Controls.Add(Me.MetroPanel1)
        Me.Controls.Add(Me.rndUnsafe)
        Me.Controls.Add(Me.picUnsafe)
        Me.Controls.Add(Me.picSafe2)
        Me.Controls.Add(Me.rndSafe2)
        Me.Controls.Add(Me.rndSafe)
        Me.Controls.Add(Me.picSafe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateSetup"
        Me.Resizable = False
        Me.ShowInTaskbar = False
        Me.Text = "Automatic Updates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picSafe As MetroFramework.Controls.MetroPanel
    Friend WithEvents rndSafe As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents rndSafe2 As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents picSafe2 As MetroFramework.Controls.MetroPanel
    Friend WithEvents picUnsafe As MetroFramework.Controls.MetroPanel
    Friend WithEvents rndUnsafe As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents MetroPanel1 As MetroFramework.Controls.MetroPanel
    Friend WithEvents rndBeta As MetroFramework.Controls.MetroRadioButton
    Friend WithEvents btnOK As MetroFramework.Controls.MetroButton
End Class
