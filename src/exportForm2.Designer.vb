<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exportForm2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(exportForm2))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.penWidthCombo = New System.Windows.Forms.ComboBox()
        Me.scaleCombo = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.plotPerPageCombo = New System.Windows.Forms.ComboBox()
        Me.irtGraph = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.graphCheck = New System.Windows.Forms.CheckBox()
        Me.headingText = New System.Windows.Forms.TextBox()
        Me.includeCheck = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.spaceWidthCombo = New System.Windows.Forms.ComboBox()
        Me.decimalCombo = New System.Windows.Forms.ComboBox()
        Me.delimiterCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.exportPanel = New System.Windows.Forms.Panel()
        Me.selectExportButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.outputFileText = New System.Windows.Forms.TextBox()
        Me.readOutButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.extensionText = New System.Windows.Forms.TextBox()
        Me.changePathButton = New System.Windows.Forms.Button()
        Me.pathText = New System.Windows.Forms.TextBox()
        Me.exportButton = New System.Windows.Forms.Button()
        Me.exportFN = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.plotDataCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.exitButton = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.includeInitCheck = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.exportPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(352, 129)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Pen Width"
        '
        'penWidthCombo
        '
        Me.penWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.penWidthCombo.Enabled = False
        Me.penWidthCombo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.penWidthCombo.FormattingEnabled = True
        Me.penWidthCombo.Items.AddRange(New Object() {"2", "3", "4"})
        Me.penWidthCombo.Location = New System.Drawing.Point(423, 126)
        Me.penWidthCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.penWidthCombo.Name = "penWidthCombo"
        Me.penWidthCombo.Size = New System.Drawing.Size(58, 21)
        Me.penWidthCombo.TabIndex = 134
        '
        'scaleCombo
        '
        Me.scaleCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.scaleCombo.Enabled = False
        Me.scaleCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scaleCombo.FormattingEnabled = True
        Me.scaleCombo.Items.AddRange(New Object() {"Own Scale", "-2.5 to 2.5"})
        Me.scaleCombo.Location = New System.Drawing.Point(355, 32)
        Me.scaleCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.scaleCombo.Name = "scaleCombo"
        Me.scaleCombo.Size = New System.Drawing.Size(126, 23)
        Me.scaleCombo.TabIndex = 126
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(174, 126)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "Plot(s) / Page:"
        '
        'plotPerPageCombo
        '
        Me.plotPerPageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotPerPageCombo.Enabled = False
        Me.plotPerPageCombo.FormattingEnabled = True
        Me.plotPerPageCombo.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.plotPerPageCombo.Location = New System.Drawing.Point(265, 126)
        Me.plotPerPageCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.plotPerPageCombo.Name = "plotPerPageCombo"
        Me.plotPerPageCombo.Size = New System.Drawing.Size(54, 22)
        Me.plotPerPageCombo.TabIndex = 132
        '
        'irtGraph
        '
        Me.irtGraph.Location = New System.Drawing.Point(592, 310)
        Me.irtGraph.Name = "irtGraph"
        Me.irtGraph.Size = New System.Drawing.Size(97, 54)
        Me.irtGraph.TabIndex = 142
        Me.irtGraph.TabStop = False
        Me.irtGraph.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(564, 32)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(138, 73)
        Me.RichTextBox1.TabIndex = 141
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'graphCheck
        '
        Me.graphCheck.AutoSize = True
        Me.graphCheck.Checked = True
        Me.graphCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.graphCheck.Enabled = False
        Me.graphCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graphCheck.Location = New System.Drawing.Point(14, 127)
        Me.graphCheck.Name = "graphCheck"
        Me.graphCheck.Size = New System.Drawing.Size(109, 19)
        Me.graphCheck.TabIndex = 130
        Me.graphCheck.Text = "Include Graphs"
        Me.graphCheck.UseVisualStyleBackColor = True
        '
        'headingText
        '
        Me.headingText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headingText.Location = New System.Drawing.Point(177, 61)
        Me.headingText.Multiline = True
        Me.headingText.Name = "headingText"
        Me.headingText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.headingText.Size = New System.Drawing.Size(304, 30)
        Me.headingText.TabIndex = 129
        '
        'includeCheck
        '
        Me.includeCheck.AutoSize = True
        Me.includeCheck.Checked = True
        Me.includeCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.includeCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.includeCheck.Location = New System.Drawing.Point(14, 69)
        Me.includeCheck.Name = "includeCheck"
        Me.includeCheck.Size = New System.Drawing.Size(160, 19)
        Me.includeCheck.TabIndex = 127
        Me.includeCheck.Text = "Include Heading && Date:"
        Me.includeCheck.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(497, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 15)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "Decimal Places"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(497, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 15)
        Me.Label5.TabIndex = 138
        Me.Label5.Text = "Pad Space width"
        '
        'spaceWidthCombo
        '
        Me.spaceWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.spaceWidthCombo.FormattingEnabled = True
        Me.spaceWidthCombo.Items.AddRange(New Object() {"8", "10", "12", "15", "18", "20"})
        Me.spaceWidthCombo.Location = New System.Drawing.Point(601, 240)
        Me.spaceWidthCombo.Name = "spaceWidthCombo"
        Me.spaceWidthCombo.Size = New System.Drawing.Size(127, 22)
        Me.spaceWidthCombo.TabIndex = 137
        '
        'decimalCombo
        '
        Me.decimalCombo.AutoCompleteCustomSource.AddRange(New String() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.decimalCombo.FormattingEnabled = True
        Me.decimalCombo.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.Location = New System.Drawing.Point(601, 154)
        Me.decimalCombo.Name = "decimalCombo"
        Me.decimalCombo.Size = New System.Drawing.Size(127, 22)
        Me.decimalCombo.TabIndex = 135
        '
        'delimiterCombo
        '
        Me.delimiterCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.delimiterCombo.FormattingEnabled = True
        Me.delimiterCombo.Items.AddRange(New Object() {"Comma ,", "Tab", "space", "Pad space"})
        Me.delimiterCombo.Location = New System.Drawing.Point(601, 193)
        Me.delimiterCombo.Name = "delimiterCombo"
        Me.delimiterCombo.Size = New System.Drawing.Size(127, 22)
        Me.delimiterCombo.TabIndex = 136
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(500, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Delimiter: "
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
        Me.exportPanel.Location = New System.Drawing.Point(11, 154)
        Me.exportPanel.Name = "exportPanel"
        Me.exportPanel.Size = New System.Drawing.Size(470, 374)
        Me.exportPanel.TabIndex = 131
        '
        'selectExportButton
        '
        Me.selectExportButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectExportButton.Image = CType(resources.GetObject("selectExportButton.Image"), System.Drawing.Image)
        Me.selectExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectExportButton.Location = New System.Drawing.Point(35, 107)
        Me.selectExportButton.Name = "selectExportButton"
        Me.selectExportButton.Size = New System.Drawing.Size(140, 33)
        Me.selectExportButton.TabIndex = 8
        Me.selectExportButton.Text = "Select Export"
        Me.selectExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.selectExportButton, "select a file to overwrite or rename")
        Me.selectExportButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.outputFileText)
        Me.Panel1.Controls.Add(Me.readOutButton)
        Me.Panel1.Location = New System.Drawing.Point(7, 258)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 106)
        Me.Panel1.TabIndex = 131
        '
        'outputFileText
        '
        Me.outputFileText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.outputFileText.Location = New System.Drawing.Point(210, 14)
        Me.outputFileText.Multiline = True
        Me.outputFileText.Name = "outputFileText"
        Me.outputFileText.ReadOnly = True
        Me.outputFileText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.outputFileText.Size = New System.Drawing.Size(233, 76)
        Me.outputFileText.TabIndex = 130
        '
        'readOutButton
        '
        Me.readOutButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readOutButton.Image = CType(resources.GetObject("readOutButton.Image"), System.Drawing.Image)
        Me.readOutButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.readOutButton.Location = New System.Drawing.Point(11, 16)
        Me.readOutButton.Name = "readOutButton"
        Me.readOutButton.Size = New System.Drawing.Size(181, 76)
        Me.readOutButton.TabIndex = 14
        Me.readOutButton.Text = "Read output with " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad or Word"
        Me.readOutButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.readOutButton, "read file on the right")
        Me.readOutButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(322, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "Extension"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(272, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 55)
        Me.Label7.TabIndex = 128
        Me.Label7.Text = "."
        '
        'extensionText
        '
        Me.extensionText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.extensionText.Location = New System.Drawing.Point(314, 166)
        Me.extensionText.Multiline = True
        Me.extensionText.Name = "extensionText"
        Me.extensionText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.extensionText.Size = New System.Drawing.Size(141, 32)
        Me.extensionText.TabIndex = 127
        '
        'changePathButton
        '
        Me.changePathButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changePathButton.Image = CType(resources.GetObject("changePathButton.Image"), System.Drawing.Image)
        Me.changePathButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.changePathButton.Location = New System.Drawing.Point(309, 7)
        Me.changePathButton.Name = "changePathButton"
        Me.changePathButton.Size = New System.Drawing.Size(144, 37)
        Me.changePathButton.TabIndex = 7
        Me.changePathButton.Text = "Change Path:"
        Me.changePathButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.changePathButton.UseVisualStyleBackColor = True
        '
        'pathText
        '
        Me.pathText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pathText.Location = New System.Drawing.Point(35, 49)
        Me.pathText.Multiline = True
        Me.pathText.Name = "pathText"
        Me.pathText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.pathText.Size = New System.Drawing.Size(420, 48)
        Me.pathText.TabIndex = 116
        '
        'exportButton
        '
        Me.exportButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exportButton.Image = CType(resources.GetObject("exportButton.Image"), System.Drawing.Image)
        Me.exportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exportButton.Location = New System.Drawing.Point(35, 203)
        Me.exportButton.Name = "exportButton"
        Me.exportButton.Size = New System.Drawing.Size(218, 50)
        Me.exportButton.TabIndex = 13
        Me.exportButton.Text = "Export"
        Me.exportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.exportButton, "Export to a file of above name")
        Me.exportButton.UseVisualStyleBackColor = True
        '
        'exportFN
        '
        Me.exportFN.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exportFN.Location = New System.Drawing.Point(35, 166)
        Me.exportFN.Multiline = True
        Me.exportFN.Name = "exportFN"
        Me.exportFN.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.exportFN.Size = New System.Drawing.Size(218, 32)
        Me.exportFN.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(32, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(99, 15)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "Export file name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Export Path:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 19)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Export Data:"
        '
        'plotDataCombo
        '
        Me.plotDataCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotDataCombo.Enabled = False
        Me.plotDataCombo.FormattingEnabled = True
        Me.plotDataCombo.Items.AddRange(New Object() {"RawScore", "Z-Score"})
        Me.plotDataCombo.Location = New System.Drawing.Point(177, 32)
        Me.plotDataCombo.Name = "plotDataCombo"
        Me.plotDataCombo.Size = New System.Drawing.Size(171, 22)
        Me.plotDataCombo.TabIndex = 124
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 19)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Output Data Type:"
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(601, 439)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(131, 53)
        Me.exitButton.TabIndex = 140
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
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
        Me.includeInitCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.includeInitCheck.Location = New System.Drawing.Point(15, 100)
        Me.includeInitCheck.Name = "includeInitCheck"
        Me.includeInitCheck.Size = New System.Drawing.Size(252, 19)
        Me.includeInitCheck.TabIndex = 145
        Me.includeInitCheck.Text = "Include Init Conditions && Discrete Events"
        Me.includeInitCheck.UseVisualStyleBackColor = True
        '
        'exportForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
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
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "exportForm2"
        Me.Text = "exportForm2"
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.exportPanel.ResumeLayout(False)
        Me.exportPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents penWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents scaleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents plotPerPageCombo As System.Windows.Forms.ComboBox
    Friend WithEvents irtGraph As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents graphCheck As System.Windows.Forms.CheckBox
    Friend WithEvents headingText As System.Windows.Forms.TextBox
    Friend WithEvents includeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents spaceWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents decimalCombo As System.Windows.Forms.ComboBox
    Friend WithEvents delimiterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents exportPanel As System.Windows.Forms.Panel
    Friend WithEvents selectExportButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents outputFileText As System.Windows.Forms.TextBox
    Friend WithEvents readOutButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents extensionText As System.Windows.Forms.TextBox
    Friend WithEvents changePathButton As System.Windows.Forms.Button
    Friend WithEvents pathText As System.Windows.Forms.TextBox
    Friend WithEvents exportButton As System.Windows.Forms.Button
    Friend WithEvents exportFN As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents plotDataCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents includeInitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
