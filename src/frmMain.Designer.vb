<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.gridFiles = New System.Windows.Forms.DataGridView()
        Me.colIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTask = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAddFiles = New MetroFramework.Controls.MetroButton()
        Me.btnRemoveFile = New MetroFramework.Controls.MetroButton()
        Me.lblSourceCode = New MetroFramework.Controls.MetroLabel()
        Me.lblSourceCodeData = New MetroFramework.Controls.MetroLabel()
        Me.btnBuild = New MetroFramework.Controls.MetroButton()
        Me.btnExport = New MetroFramework.Controls.MetroButton()
        Me.btnImport = New MetroFramework.Controls.MetroButton()
        Me.btnCheckUpdates = New MetroFramework.Controls.MetroButton()
        Me.btnUpdateSetup = New MetroFramework.Controls.MetroButton()
        Me.btnExit = New MetroFramework.Controls.MetroButton()
        Me.lblTitle = New MetroFramework.Controls.MetroLabel()
        Me.txtTitle = New MetroFramework.Controls.MetroTextBox()
        Me.lblDescription = New MetroFramework.Controls.MetroLabel()
        Me.txtDescription = New MetroFramework.Controls.MetroTextBox()
        Me.lblCompany = New MetroFramework.Controls.MetroLabel()
        Me.txtCompany = New MetroFramework.Controls.MetroTextBox()
        Me.lblProduct = New MetroFramework.Controls.MetroLabel()
        Me.txtProduct = New MetroFramework.Controls.MetroTextBox()
        Me.lblCopyright = New MetroFramework.Controls.MetroLabel()
        Me.txtCopyright = New MetroFramework.Controls.MetroTextBox()
        Me.lblTrademark = New MetroFramework.Controls.MetroLabel()
        Me.txtTrademark = New MetroFramework.Controls.MetroTextBox()
        Me.lblAsmVer = New MetroFramework.Controls.MetroLabel()
        Me.txtAsmVerMajor = New MetroFramework.Controls.MetroTextBox()
        Me.txtAsmVerMinor = New MetroFramework.Controls.MetroTextBox()
        Me.txtAsmVerBuild = New MetroFramework.Controls.MetroTextBox()
        Me.txtAsmVerRevision = New MetroFramework.Controls.MetroTextBox()
        Me.lblFileVer = New MetroFramework.Controls.MetroLabel()
        Me.txtFileVerMajor = New MetroFramework.Controls.MetroTextBox()
        Me.txtFileVerMinor = New MetroFramework.Controls.MetroTextBox()
        Me.txtFileVerBuild = New MetroFramework.Controls.MetroTextBox()
        Me.txtFileVerRevision = New MetroFramework.Controls.MetroTextBox()
        Me.lblIcon = New MetroFramework.Controls.MetroLabel()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.btnChooseIcon = New MetroFramework.Controls.MetroButton()
        Me.lblExtractTo = New MetroFramework.Controls.MetroLabel()
        Me.txtExtractTo = New MetroFramework.Controls.MetroTextBox()
        Me.chkAllowToChangePath = New System.Windows.Forms.CheckBox()
        Me.chkShowExPrg = New System.Windows.Forms.CheckBox()
        Me.chkShowBeginPrompt = New System.Windows.Forms.CheckBox()
        Me.txtBeginPromptText = New MetroFramework.Controls.MetroTextBox()
        Me.chkShowFinishMessage = New System.Windows.Forms.CheckBox()
        Me.txtFinishMessage = New MetroFramework.Controls.MetroTextBox()
        Me.tmrChkUpdates = New System.Windows.Forms.Timer(Me.components)
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridFiles
        '
        Me.gridFiles.AllowUserToAddRows = False
        Me.gridFiles.AllowUserToDeleteRows = False
        Me.gridFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIcon, Me.colName, Me.colSize, Me.colDate, Me.colTask})
        Me.gridFiles.Location = New System.Drawing.Point(23, 63)
        Me.gridFiles.MultiSelect = False
        Me.gridFiles.Name = "gridFiles"
        Me.gridFiles.ReadOnly = True
        Me.gridFiles.RowHeadersVisible = False
        Me.gridFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridFiles.Size = New System.Drawing.Size(520, 330)
        Me.gridFiles.TabIndex = 0
        '
        'colIcon
        '
        Me.colIcon.DataPropertyName = "Icon"
        Me.colIcon.HeaderText = ""
        Me.colIcon.Name = "colIcon"
        Me.colIcon.ReadOnly = True
        Me.colIcon.Width = 30
        '
        'colName
        '
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 180
        '
        'colSize
        '
        Me.colSize.DataPropertyName = "Size"
        Me.colSize.HeaderText = "Size"
        Me.colSize.Name = "colSize"
        Me.colSize.ReadOnly = True
        Me.colSize.Width = 80
        '
        'colDate
        '
        Me.colDate.DataPropertyName = "Date"
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        Me.colDate.Width = 140
        '
        'colTask
        '
        Me.colTask.DataPropertyName = "Task"
        Me.colTask.HeaderText = "Task"
        Me.colTask.Name = "colTask"
        Me.colTask.ReadOnly = True
        Me.colTask.Width = 108
        '
        'btnAddFiles
        '
        Me.btnAddFiles.Location = New System.Drawing.Point(23, 401)
        Me.btnAddFiles.Name = "btnAddFiles"
        Me.btnAddFiles.Size = New System.Drawing.Size(110, 27)
        Me.btnAddFiles.TabIndex = 1
        Me.btnAddFiles.Text = "Add Files..."
        Me.btnAddFiles.UseSelectable = True
        '
        'btnRemoveFile
        '
        Me.btnRemoveFile.Location = New System.Drawing.Point(141, 401)
        Me.btnRemoveFile.Name = "btnRemoveFile"
        Me.btnRemoveFile.Size = New System.Drawing.Size(110, 27)
        Me.btnRemoveFile.TabIndex = 2
        Me.btnRemoveFile.Text = "Remove File"
        Me.btnRemoveFile.UseSelectable = True
        '
        'lblSourceCode
        '
        Me.lblSourceCode.AutoSize = True
        Me.lblSourceCode.Location = New System.Drawing.Point(23, 441)
        Me.lblSourceCode.Name = "lblSourceCode"
        Me.lblSourceCode.Size = New System.Drawing.Size(70, 19)
        Me.lblSourceCode.TabIndex = 3
        Me.lblSourceCode.Text = "Template:"
        '
        'lblSourceCodeData
        '
        Me.lblSourceCodeData.AutoSize = True
        Me.lblSourceCodeData.Location = New System.Drawing.Point(95, 441)
        Me.lblSourceCodeData.Name = "lblSourceCodeData"
        Me.lblSourceCodeData.Size = New System.Drawing.Size(448, 19)
        Me.lblSourceCodeData.TabIndex = 4
        Me.lblSourceCodeData.Text = ""
        '
        'btnBuild
        '
        Me.btnBuild.Location = New System.Drawing.Point(23, 480)
        Me.btnBuild.Name = "btnBuild"
        Me.btnBuild.Size = New System.Drawing.Size(110, 27)
        Me.btnBuild.TabIndex = 5
        Me.btnBuild.Text = "Build Archive..."
        Me.btnBuild.UseSelectable = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(141, 480)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(110, 27)
        Me.btnExport.TabIndex = 6
        Me.btnExport.Text = "Export Settings..."
        Me.btnExport.UseSelectable = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(259, 480)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(110, 27)
        Me.btnImport.TabIndex = 7
        Me.btnImport.Text = "Import Settings..."
        Me.btnImport.UseSelectable = True
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.Location = New System.Drawing.Point(377, 480)
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        Me.btnCheckUpdates.Size = New System.Drawing.Size(110, 27)
        Me.btnCheckUpdates.TabIndex = 8
        Me.btnCheckUpdates.Text = "Check for Updates"
        Me.btnCheckUpdates.UseSelectable = True
        '
        'btnUpdateSetup
        '
        Me.btnUpdateSetup.Location = New System.Drawing.Point(495, 480)
        Me.btnUpdateSetup.Name = "btnUpdateSetup"
        Me.btnUpdateSetup.Size = New System.Drawing.Size(110, 27)
        Me.btnUpdateSetup.TabIndex = 9
        Me.btnUpdateSetup.Text = "Automatic Updates..."
        Me.btnUpdateSetup.UseSelectable = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(757, 480)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(90, 27)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseSelectable = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(560, 63)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(90, 19)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "Title:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(660, 63)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(187, 23)
        Me.txtTitle.TabIndex = 12
        Me.txtTitle.UseSelectable = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(560, 92)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(90, 19)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(660, 92)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(187, 23)
        Me.txtDescription.TabIndex = 14
        Me.txtDescription.UseSelectable = True
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Location = New System.Drawing.Point(560, 121)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(90, 19)
        Me.lblCompany.TabIndex = 15
        Me.lblCompany.Text = "Company:"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(660, 121)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(187, 23)
        Me.txtCompany.TabIndex = 16
        Me.txtCompany.UseSelectable = True
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.Location = New System.Drawing.Point(560, 150)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(90, 19)
        Me.lblProduct.TabIndex = 17
        Me.lblProduct.Text = "Product:"
        '
        'txtProduct
        '
        Me.txtProduct.Location = New System.Drawing.Point(660, 150)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.Size = New System.Drawing.Size(187, 23)
        Me.txtProduct.TabIndex = 18
        Me.txtProduct.UseSelectable = True
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(560, 179)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(90, 19)
        Me.lblCopyright.TabIndex = 19
        Me.lblCopyright.Text = "Copyright:"
        '
        'txtCopyright
        '
        Me.txtCopyright.Location = New System.Drawing.Point(660, 179)
        Me.txtCopyright.Name = "txtCopyright"
        Me.txtCopyright.Size = New System.Drawing.Size(187, 23)
        Me.txtCopyright.TabIndex = 20
        Me.txtCopyright.UseSelectable = True
        '
        'lblTrademark
        '
        Me.lblTrademark.AutoSize = True
        Me.lblTrademark.Location = New System.Drawing.Point(560, 208)
        Me.lblTrademark.Name = "lblTrademark"
        Me.lblTrademark.Size = New System.Drawing.Size(90, 19)
        Me.lblTrademark.TabIndex = 21
        Me.lblTrademark.Text = "Trademark:"
        '
        'txtTrademark
        '
        Me.txtTrademark.Location = New System.Drawing.Point(660, 208)
        Me.txtTrademark.Name = "txtTrademark"
        Me.txtTrademark.Size = New System.Drawing.Size(187, 23)
        Me.txtTrademark.TabIndex = 22
        Me.txtTrademark.UseSelectable = True
        '
        'lblAsmVer
        '
        Me.lblAsmVer.AutoSize = True
        Me.lblAsmVer.Location = New System.Drawing.Point(560, 237)
        Me.lblAsmVer.Name = "lblAsmVer"
        Me.lblAsmVer.Size = New System.Drawing.Size(95, 19)
        Me.lblAsmVer.TabIndex = 23
        Me.lblAsmVer.Text = "Assembly version:"
        '
        'txtAsmVerMajor
        '
        Me.txtAsmVerMajor.Location = New System.Drawing.Point(660, 237)
        Me.txtAsmVerMajor.Name = "txtAsmVerMajor"
        Me.txtAsmVerMajor.Size = New System.Drawing.Size(43, 23)
        Me.txtAsmVerMajor.TabIndex = 24
        Me.txtAsmVerMajor.Text = "1"
        Me.txtAsmVerMajor.UseSelectable = True
        '
        'txtAsmVerMinor
        '
        Me.txtAsmVerMinor.Location = New System.Drawing.Point(708, 237)
        Me.txtAsmVerMinor.Name = "txtAsmVerMinor"
        Me.txtAsmVerMinor.Size = New System.Drawing.Size(43, 23)
        Me.txtAsmVerMinor.TabIndex = 25
        Me.txtAsmVerMinor.Text = "0"
        Me.txtAsmVerMinor.UseSelectable = True
        '
        'txtAsmVerBuild
        '
        Me.txtAsmVerBuild.Location = New System.Drawing.Point(756, 237)
        Me.txtAsmVerBuild.Name = "txtAsmVerBuild"
        Me.txtAsmVerBuild.Size = New System.Drawing.Size(43, 23)
        Me.txtAsmVerBuild.TabIndex = 26
        Me.txtAsmVerBuild.Text = "0"
        Me.txtAsmVerBuild.UseSelectable = True
        '
        'txtAsmVerRevision
        '
        Me.txtAsmVerRevision.Location = New System.Drawing.Point(804, 237)
        Me.txtAsmVerRevision.Name = "txtAsmVerRevision"
        Me.txtAsmVerRevision.Size = New System.Drawing.Size(43, 23)
        Me.txtAsmVerRevision.TabIndex = 27
        Me.txtAsmVerRevision.Text = "0"
        Me.txtAsmVerRevision.UseSelectable = True
        '
        'lblFileVer
        '
        Me.lblFileVer.AutoSize = True
        Me.lblFileVer.Location = New System.Drawing.Point(560, 266)
        Me.lblFileVer.Name = "lblFileVer"
        Me.lblFileVer.Size = New System.Drawing.Size(95, 19)
        Me.lblFileVer.TabIndex = 28
        Me.lblFileVer.Text = "File version:"
        '
        'txtFileVerMajor
        '
        Me.txtFileVerMajor.Location = New System.Drawing.Point(660, 266)
        Me.txtFileVerMajor.Name = "txtFileVerMajor"
        Me.txtFileVerMajor.Size = New System.Drawing.Size(43, 23)
        Me.txtFileVerMajor.TabIndex = 29
        Me.txtFileVerMajor.Text = "1"
        Me.txtFileVerMajor.UseSelectable = True
        '
        'txtFileVerMinor
        '
        Me.txtFileVerMinor.Location = New System.Drawing.Point(708, 266)
        Me.txtFileVerMinor.Name = "txtFileVerMinor"
        Me.txtFileVerMinor.Size = New System.Drawing.Size(43, 23)
        Me.txtFileVerMinor.TabIndex = 30
        Me.txtFileVerMinor.Text = "0"
        Me.txtFileVerMinor.UseSelectable = True
        '
        'txtFileVerBuild
        '
        Me.txtFileVerBuild.Location = New System.Drawing.Point(756, 266)
        Me.txtFileVerBuild.Name = "txtFileVerBuild"
        Me.txtFileVerBuild.Size = New System.Drawing.Size(43, 23)
        Me.txtFileVerBuild.TabIndex = 31
        Me.txtFileVerBuild.Text = "0"
        Me.txtFileVerBuild.UseSelectable = True
        '
        'txtFileVerRevision
        '
        Me.txtFileVerRevision.Location = New System.Drawing.Point(804, 266)
        Me.txtFileVerRevision.Name = "txtFileVerRevision"
        Me.txtFileVerRevision.Size = New System.Drawing.Size(43, 23)
        Me.txtFileVerRevision.TabIndex = 32
        Me.txtFileVerRevision.Text = "0"
        Me.txtFileVerRevision.UseSelectable = True
        '
        'lblIcon
        '
        Me.lblIcon.AutoSize = True
        Me.lblIcon.Location = New System.Drawing.Point(560, 295)
        Me.lblIcon.Name = "lblIcon"
        Me.lblIcon.Size = New System.Drawing.Size(90, 19)
        Me.lblIcon.TabIndex = 33
        Me.lblIcon.Text = "Icon:"
        '
        'picIcon
        '
        Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIcon.Location = New System.Drawing.Point(660, 295)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(34, 34)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 34
        Me.picIcon.TabStop = False
        '
        'btnChooseIcon
        '
        Me.btnChooseIcon.Location = New System.Drawing.Point(702, 298)
        Me.btnChooseIcon.Name = "btnChooseIcon"
        Me.btnChooseIcon.Size = New System.Drawing.Size(100, 27)
        Me.btnChooseIcon.TabIndex = 35
        Me.btnChooseIcon.Text = "Choose Icon..."
        Me.btnChooseIcon.UseSelectable = True
        '
        'lblExtractTo
        '
        Me.lblExtractTo.AutoSize = True
        Me.lblExtractTo.Location = New System.Drawing.Point(560, 337)
        Me.lblExtractTo.Name = "lblExtractTo"
        Me.lblExtractTo.Size = New System.Drawing.Size(90, 19)
        Me.lblExtractTo.TabIndex = 36
        Me.lblExtractTo.Text = "Extract to:"
        '
        'txtExtractTo
        '
        Me.txtExtractTo.Location = New System.Drawing.Point(660, 337)
        Me.txtExtractTo.Name = "txtExtractTo"
        Me.txtExtractTo.Size = New System.Drawing.Size(187, 23)
        Me.txtExtractTo.TabIndex = 37
        Me.txtExtractTo.UseSelectable = True
        '
        'chkAllowToChangePath
        '
        Me.chkAllowToChangePath.AutoSize = True
        Me.chkAllowToChangePath.Location = New System.Drawing.Point(560, 366)
        Me.chkAllowToChangePath.Name = "chkAllowToChangePath"
        Me.chkAllowToChangePath.Size = New System.Drawing.Size(200, 17)
        Me.chkAllowToChangePath.TabIndex = 38
        Me.chkAllowToChangePath.Text = "Allow users to change the path"
        Me.chkAllowToChangePath.UseVisualStyleBackColor = True
        '
        'chkShowExPrg
        '
        Me.chkShowExPrg.AutoSize = True
        Me.chkShowExPrg.Location = New System.Drawing.Point(560, 389)
        Me.chkShowExPrg.Name = "chkShowExPrg"
        Me.chkShowExPrg.Size = New System.Drawing.Size(200, 17)
        Me.chkShowExPrg.TabIndex = 39
        Me.chkShowExPrg.Text = "Show extraction progress"
        Me.chkShowExPrg.UseVisualStyleBackColor = True
        '
        'chkShowBeginPrompt
        '
        Me.chkShowBeginPrompt.AutoSize = True
        Me.chkShowBeginPrompt.Location = New System.Drawing.Point(560, 412)
        Me.chkShowBeginPrompt.Name = "chkShowBeginPrompt"
        Me.chkShowBeginPrompt.Size = New System.Drawing.Size(95, 17)
        Me.chkShowBeginPrompt.TabIndex = 40
        Me.chkShowBeginPrompt.Text = "Begin prompt:"
        Me.chkShowBeginPrompt.UseVisualStyleBackColor = True
        '
        'txtBeginPromptText
        '
        Me.txtBeginPromptText.Location = New System.Drawing.Point(660, 412)
        Me.txtBeginPromptText.Name = "txtBeginPromptText"
        Me.txtBeginPromptText.Size = New System.Drawing.Size(187, 23)
        Me.txtBeginPromptText.TabIndex = 41
        Me.txtBeginPromptText.UseSelectable = True
        '
        'chkShowFinishMessage
        '
        Me.chkShowFinishMessage.AutoSize = True
        Me.chkShowFinishMessage.Location = New System.Drawing.Point(560, 441)
        Me.chkShowFinishMessage.Name = "chkShowFinishMessage"
        Me.chkShowFinishMessage.Size = New System.Drawing.Size(95, 17)
        Me.chkShowFinishMessage.TabIndex = 42
        Me.chkShowFinishMessage.Text = "Finish message:"
        Me.chkShowFinishMessage.UseVisualStyleBackColor = True
        '
        'txtFinishMessage
        '
        Me.txtFinishMessage.Location = New System.Drawing.Point(660, 441)
        Me.txtFinishMessage.Name = "txtFinishMessage"
        Me.txtFinishMessage.Size = New System.Drawing.Size(187, 23)
        Me.txtFinishMessage.TabIndex = 43
        Me.txtFinishMessage.UseSelectable = True
        '
        'tmrChkUpdates
        '
        Me.tmrChkUpdates.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 530)
        Me.Controls.Add(Me.txtFinishMessage)
        Me.Controls.Add(Me.chkShowFinishMessage)
        Me.Controls.Add(Me.txtBeginPromptText)
        Me.Controls.Add(Me.chkShowBeginPrompt)
        Me.Controls.Add(Me.chkShowExPrg)
        Me.Controls.Add(Me.chkAllowToChangePath)
        Me.Controls.Add(Me.txtExtractTo)
        Me.Controls.Add(Me.lblExtractTo)
        Me.Controls.Add(Me.btnChooseIcon)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblIcon)
        Me.Controls.Add(Me.txtFileVerRevision)
        Me.Controls.Add(Me.txtFileVerBuild)
        Me.Controls.Add(Me.txtFileVerMinor)
        Me.Controls.Add(Me.txtFileVerMajor)
        Me.Controls.Add(Me.lblFileVer)
        Me.Controls.Add(Me.txtAsmVerRevision)
        Me.Controls.Add(Me.txtAsmVerBuild)
        Me.Controls.Add(Me.txtAsmVerMinor)
        Me.Controls.Add(Me.txtAsmVerMajor)
        Me.Controls.Add(Me.lblAsmVer)
        Me.Controls.Add(Me.txtTrademark)
        Me.Controls.Add(Me.lblTrademark)
        Me.Controls.Add(Me.txtCopyright)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.txtProduct)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnUpdateSetup)
        Me.Controls.Add(Me.btnCheckUpdates)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnBuild)
        Me.Controls.Add(Me.lblSourceCodeData)
        Me.Controls.Add(Me.lblSourceCode)
        Me.Controls.Add(Me.btnRemoveFile)
        Me.Controls.Add(Me.btnAddFiles)
        Me.Controls.Add(Me.gridFiles)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Resizable = False
        Me.Text = "ExArchiving"
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridFiles As System.Windows.Forms.DataGridView
    Friend WithEvents colIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTask As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAddFiles As MetroFramework.Controls.MetroButton
    Friend WithEvents btnRemoveFile As MetroFramework.Controls.MetroButton
    Friend WithEvents lblSourceCode As MetroFramework.Controls.MetroLabel
    Friend WithEvents lblSourceCodeData As MetroFramework.Controls.MetroLabel
    Friend WithEvents btnBuild As MetroFramework.Controls.MetroButton
    Friend WithEvents btnExport As MetroFramework.Controls.MetroButton
    Friend WithEvents btnImport As MetroFramework.Controls.MetroButton
    Friend WithEvents btnCheckUpdates As MetroFramework.Controls.MetroButton
    Friend WithEvents btnUpdateSetup As MetroFramework.Controls.MetroButton
    Friend WithEvents btnExit As MetroFramework.Controls.MetroButton
    Friend WithEvents lblTitle As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtTitle As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblDescription As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtDescription As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblCompany As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtCompany As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblProduct As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtProduct As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblCopyright As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtCopyright As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblTrademark As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtTrademark As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblAsmVer As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtAsmVerMajor As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtAsmVerMinor As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtAsmVerBuild As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtAsmVerRevision As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblFileVer As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtFileVerMajor As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtFileVerMinor As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtFileVerBuild As MetroFramework.Controls.MetroTextBox
    Friend WithEvents txtFileVerRevision As MetroFramework.Controls.MetroTextBox
    Friend WithEvents lblIcon As MetroFramework.Controls.MetroLabel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnChooseIcon As MetroFramework.Controls.MetroButton
    Friend WithEvents lblExtractTo As MetroFramework.Controls.MetroLabel
    Friend WithEvents txtExtractTo As MetroFramework.Controls.MetroTextBox
    Friend WithEvents chkAllowToChangePath As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowExPrg As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowBeginPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents txtBeginPromptText As MetroFramework.Controls.MetroTextBox
    Friend WithEvents chkShowFinishMessage As System.Windows.Forms.CheckBox
    Friend WithEvents txtFinishMessage As MetroFramework.Controls.MetroTextBox
    Friend WithEvents tmrChkUpdates As System.Windows.Forms.Timer
End Class
