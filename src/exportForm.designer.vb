<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exportForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(exportForm))
        Me.exportFN = New System.Windows.Forms.TextBox
        Me.exportButton = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.pathText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.plotDataCombo = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.exportPanel = New System.Windows.Forms.Panel
        Me.selectExportButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.outputFileText = New System.Windows.Forms.TextBox
        Me.readOutButton = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.extensionText = New System.Windows.Forms.TextBox
        Me.changePathButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.delimiterCombo = New System.Windows.Forms.ComboBox
        Me.decimalCombo = New System.Windows.Forms.ComboBox
        Me.spaceWidthCombo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.includeCheck = New System.Windows.Forms.CheckBox
        Me.headingText = New System.Windows.Forms.TextBox
        Me.graphCheck = New System.Windows.Forms.CheckBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.irtGraph = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.plotPerPageCombo = New System.Windows.Forms.ComboBox
        Me.scaleCombo = New System.Windows.Forms.ComboBox
        Me.penWidthCombo = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.selectButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.includeInitCheck = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.exportPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'exportFN
        '
        Me.exportFN.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exportFN.Location = New System.Drawing.Point(35, 160)
        Me.exportFN.Multiline = True
        Me.exportFN.Name = "exportFN"
        Me.exportFN.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.exportFN.Size = New System.Drawing.Size(218, 30)
        Me.exportFN.TabIndex = 9
        '
        'exportButton
        '
        Me.exportButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exportButton.Image = CType(resources.GetObject("exportButton.Image"), System.Drawing.Image)
        Me.exportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exportButton.Location = New System.Drawing.Point(35, 198)
        Me.exportButton.Name = "exportButton"
        Me.exportButton.Size = New System.Drawing.Size(218, 46)
        Me.exportButton.TabIndex = 13
        Me.exportButton.Text = "Export"
        Me.exportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.exportButton, "Export the report on the file of above name")
        Me.exportButton.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(99, 15)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "Export file name:"
        '
        'pathText
        '
        Me.pathText.Location = New System.Drawing.Point(35, 50)
        Me.pathText.Multiline = True
        Me.pathText.Name = "pathText"
        Me.pathText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.pathText.Size = New System.Drawing.Size(420, 45)
        Me.pathText.TabIndex = 116
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Export Path:"
        '
        'exitButton
        '
        Me.exitButton.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(617, 445)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(131, 49)
        Me.exitButton.TabIndex = 15
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Output Data Type:"
        '
        'FolderBrowserDialog1
        '
        '
        'plotDataCombo
        '
        Me.plotDataCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotDataCombo.FormattingEnabled = True
        Me.plotDataCombo.Items.AddRange(New Object() {"RawScore", "Z-Score"})
        Me.plotDataCombo.Location = New System.Drawing.Point(197, 32)
        Me.plotDataCombo.Name = "plotDataCombo"
        Me.plotDataCombo.Size = New System.Drawing.Size(171, 23)
        Me.plotDataCombo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 19)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Export Data:"
        '
        'exportPanel
        '
        Me.exportPanel.Controls.Add(Me.selectExportButton)
        Me.exportPanel.Controls.Add(Me.Panel1)
        Me.exportPanel.Controls.Add(Me.Label8)
        Me.exportPanel.Controls.Add(Me.Label7)
        Me.exportPanel.Controls.Add(Me.extensionText)
        Me.exportPanel.Controls.Add(Me.changePathButton)
        Me.exportPanel.Controls.Add(Me.pathText)
        Me.exportPanel.Controls.Add(Me.exportButton)
        Me.exportPanel.Controls.Add(Me.exportFN)
        Me.exportPanel.Controls.Add(Me.Label20)
        Me.exportPanel.Controls.Add(Me.Label1)
        Me.exportPanel.Location = New System.Drawing.Point(31, 153)
        Me.exportPanel.Name = "exportPanel"
        Me.exportPanel.Size = New System.Drawing.Size(470, 368)
        Me.exportPanel.TabIndex = 4
        '
        'selectExportButton
        '
        Me.selectExportButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectExportButton.Image = CType(resources.GetObject("selectExportButton.Image"), System.Drawing.Image)
        Me.selectExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectExportButton.Location = New System.Drawing.Point(35, 104)
        Me.selectExportButton.Name = "selectExportButton"
        Me.selectExportButton.Size = New System.Drawing.Size(140, 31)
        Me.selectExportButton.TabIndex = 8
        Me.selectExportButton.Text = "Select Export"
        Me.selectExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.selectExportButton, "Select a file to overwrite or rename")
        Me.selectExportButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.outputFileText)
        Me.Panel1.Controls.Add(Me.readOutButton)
        Me.Panel1.Location = New System.Drawing.Point(7, 255)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 102)
        Me.Panel1.TabIndex = 131
        '
        'outputFileText
        '
        Me.outputFileText.Location = New System.Drawing.Point(210, 13)
        Me.outputFileText.Multiline = True
        Me.outputFileText.Name = "outputFileText"
        Me.outputFileText.ReadOnly = True
        Me.outputFileText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.outputFileText.Size = New System.Drawing.Size(233, 71)
        Me.outputFileText.TabIndex = 130
        '
        'readOutButton
        '
        Me.readOutButton.Image = CType(resources.GetObject("readOutButton.Image"), System.Drawing.Image)
        Me.readOutButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.readOutButton.Location = New System.Drawing.Point(11, 15)
        Me.readOutButton.Name = "readOutButton"
        Me.readOutButton.Size = New System.Drawing.Size(181, 71)
        Me.readOutButton.TabIndex = 14
        Me.readOutButton.Text = "Read output with " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad or Word"
        Me.readOutButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.readOutButton, "Open and Read file on the right")
        Me.readOutButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(322, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "Extension"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(272, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 55)
        Me.Label7.TabIndex = 128
        Me.Label7.Text = "."
        '
        'extensionText
        '
        Me.extensionText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.extensionText.Location = New System.Drawing.Point(314, 160)
        Me.extensionText.Multiline = True
        Me.extensionText.Name = "extensionText"
        Me.extensionText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.extensionText.Size = New System.Drawing.Size(141, 30)
        Me.extensionText.TabIndex = 127
        '
        'changePathButton
        '
        Me.changePathButton.Image = CType(resources.GetObject("changePathButton.Image"), System.Drawing.Image)
        Me.changePathButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.changePathButton.Location = New System.Drawing.Point(309, 11)
        Me.changePathButton.Name = "changePathButton"
        Me.changePathButton.Size = New System.Drawing.Size(144, 34)
        Me.changePathButton.TabIndex = 7
        Me.changePathButton.Text = "Change Path:"
        Me.changePathButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.changePathButton, "Change the export path")
        Me.changePathButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(520, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Delimiter: "
        '
        'delimiterCombo
        '
        Me.delimiterCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.delimiterCombo.FormattingEnabled = True
        Me.delimiterCombo.Items.AddRange(New Object() {"Comma ,", "Tab", "space", "Pad space"})
        Me.delimiterCombo.Location = New System.Drawing.Point(621, 182)
        Me.delimiterCombo.Name = "delimiterCombo"
        Me.delimiterCombo.Size = New System.Drawing.Size(127, 23)
        Me.delimiterCombo.TabIndex = 11
        '
        'decimalCombo
        '
        Me.decimalCombo.AutoCompleteCustomSource.AddRange(New String() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.decimalCombo.FormattingEnabled = True
        Me.decimalCombo.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.Location = New System.Drawing.Point(621, 146)
        Me.decimalCombo.Name = "decimalCombo"
        Me.decimalCombo.Size = New System.Drawing.Size(127, 23)
        Me.decimalCombo.TabIndex = 10
        '
        'spaceWidthCombo
        '
        Me.spaceWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.spaceWidthCombo.FormattingEnabled = True
        Me.spaceWidthCombo.Items.AddRange(New Object() {"8", "10", "12", "15", "18", "20"})
        Me.spaceWidthCombo.Location = New System.Drawing.Point(621, 226)
        Me.spaceWidthCombo.Name = "spaceWidthCombo"
        Me.spaceWidthCombo.Size = New System.Drawing.Size(127, 23)
        Me.spaceWidthCombo.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(517, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Pad Space width"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(517, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Decimal Places"
        '
        'includeCheck
        '
        Me.includeCheck.AutoSize = True
        Me.includeCheck.Checked = True
        Me.includeCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.includeCheck.Location = New System.Drawing.Point(34, 68)
        Me.includeCheck.Name = "includeCheck"
        Me.includeCheck.Size = New System.Drawing.Size(160, 19)
        Me.includeCheck.TabIndex = 2
        Me.includeCheck.Text = "Include Heading && Date:"
        Me.includeCheck.UseVisualStyleBackColor = True
        '
        'headingText
        '
        Me.headingText.Location = New System.Drawing.Point(197, 64)
        Me.headingText.Multiline = True
        Me.headingText.Name = "headingText"
        Me.headingText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.headingText.Size = New System.Drawing.Size(304, 28)
        Me.headingText.TabIndex = 3
        '
        'graphCheck
        '
        Me.graphCheck.AutoSize = True
        Me.graphCheck.Location = New System.Drawing.Point(34, 124)
        Me.graphCheck.Name = "graphCheck"
        Me.graphCheck.Size = New System.Drawing.Size(109, 19)
        Me.graphCheck.TabIndex = 4
        Me.graphCheck.Text = "Include Graphs"
        Me.graphCheck.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(584, 33)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(138, 68)
        Me.RichTextBox1.TabIndex = 117
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'irtGraph
        '
        Me.irtGraph.Location = New System.Drawing.Point(612, 291)
        Me.irtGraph.Name = "irtGraph"
        Me.irtGraph.Size = New System.Drawing.Size(97, 50)
        Me.irtGraph.TabIndex = 118
        Me.irtGraph.TabStop = False
        Me.irtGraph.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(191, 126)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "Plot(s) / Page:"
        '
        'plotPerPageCombo
        '
        Me.plotPerPageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotPerPageCombo.FormattingEnabled = True
        Me.plotPerPageCombo.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.plotPerPageCombo.Location = New System.Drawing.Point(282, 126)
        Me.plotPerPageCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.plotPerPageCombo.Name = "plotPerPageCombo"
        Me.plotPerPageCombo.Size = New System.Drawing.Size(54, 23)
        Me.plotPerPageCombo.TabIndex = 5
        '
        'scaleCombo
        '
        Me.scaleCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.scaleCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scaleCombo.FormattingEnabled = True
        Me.scaleCombo.Items.AddRange(New Object() {"Own Scale", "-2.5 to 2.5"})
        Me.scaleCombo.Location = New System.Drawing.Point(375, 32)
        Me.scaleCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.scaleCombo.Name = "scaleCombo"
        Me.scaleCombo.Size = New System.Drawing.Size(126, 23)
        Me.scaleCombo.TabIndex = 1
        '
        'penWidthCombo
        '
        Me.penWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.penWidthCombo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.penWidthCombo.FormattingEnabled = True
        Me.penWidthCombo.Items.AddRange(New Object() {"2", "3", "4"})
        Me.penWidthCombo.Location = New System.Drawing.Point(440, 126)
        Me.penWidthCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.penWidthCombo.Name = "penWidthCombo"
        Me.penWidthCombo.Size = New System.Drawing.Size(58, 21)
        Me.penWidthCombo.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(369, 126)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "Pen Width"
        '
        'selectButton
        '
        Me.selectButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectButton.Image = CType(resources.GetObject("selectButton.Image"), System.Drawing.Image)
        Me.selectButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectButton.Location = New System.Drawing.Point(35, 106)
        Me.selectButton.Name = "selectButton"
        Me.selectButton.Size = New System.Drawing.Size(140, 31)
        Me.selectButton.TabIndex = 132
        Me.selectButton.Text = "Select Export"
        Me.selectButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.selectButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'includeInitCheck
        '
        Me.includeInitCheck.AutoSize = True
        Me.includeInitCheck.Checked = True
        Me.includeInitCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.includeInitCheck.Location = New System.Drawing.Point(34, 98)
        Me.includeInitCheck.Name = "includeInitCheck"
        Me.includeInitCheck.Size = New System.Drawing.Size(252, 19)
        Me.includeInitCheck.TabIndex = 124
        Me.includeInitCheck.Text = "Include Init Conditions && Discrete Events"
        Me.includeInitCheck.UseVisualStyleBackColor = True
        '
        'exportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.includeInitCheck)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.penWidthCombo)
        Me.Controls.Add(Me.scaleCombo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.plotPerPageCombo)
        Me.Controls.Add(Me.irtGraph)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.graphCheck)
        Me.Controls.Add(Me.headingText)
        Me.Controls.Add(Me.includeCheck)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.spaceWidthCombo)
        Me.Controls.Add(Me.decimalCombo)
        Me.Controls.Add(Me.delimiterCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.exportPanel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.plotDataCombo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "exportForm"
        Me.Text = "otherToolsForm"
        Me.exportPanel.ResumeLayout(False)
        Me.exportPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents exportFN As System.Windows.Forms.TextBox
    Friend WithEvents exportButton As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pathText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents plotDataCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents exportPanel As System.Windows.Forms.Panel
    Friend WithEvents readOutButton As System.Windows.Forms.Button
    Friend WithEvents changePathButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents delimiterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents decimalCombo As System.Windows.Forms.ComboBox
    Friend WithEvents spaceWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents includeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents headingText As System.Windows.Forms.TextBox
    Friend WithEvents graphCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents extensionText As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents irtGraph As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents plotPerPageCombo As System.Windows.Forms.ComboBox
    Friend WithEvents scaleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents penWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents outputFileText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents selectExportButton As System.Windows.Forms.Button
    Friend WithEvents selectButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents includeInitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
