<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.exitButton = New System.Windows.Forms.Button()
        Me.simulateButton = New System.Windows.Forms.Button()
        Me.yearCombo = New System.Windows.Forms.ComboBox()
        Me.readFileButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.readInButton = New System.Windows.Forms.Button()
        Me.browseButton = New System.Windows.Forms.Button()
        Me.inFileNameText = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.spaceWidthCombo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.decimalCombo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.loadedLabel = New System.Windows.Forms.Label()
        Me.updateButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ivalueText = New System.Windows.Forms.TextBox()
        Me.ivaluePanel = New System.Windows.Forms.Panel()
        Me.ivalueLabel = New System.Windows.Forms.Label()
        Me.discretePanel = New System.Windows.Forms.Panel()
        Me.discreteCheck = New System.Windows.Forms.CheckBox()
        Me.selectAllCheck = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.ivaluePanel.SuspendLayout()
        Me.discretePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(603, 486)
        Me.exitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(162, 35)
        Me.exitButton.TabIndex = 11
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'simulateButton
        '
        Me.simulateButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simulateButton.ForeColor = System.Drawing.Color.Navy
        Me.simulateButton.Image = CType(resources.GetObject("simulateButton.Image"), System.Drawing.Image)
        Me.simulateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.simulateButton.Location = New System.Drawing.Point(73, 12)
        Me.simulateButton.Margin = New System.Windows.Forms.Padding(4)
        Me.simulateButton.Name = "simulateButton"
        Me.simulateButton.Size = New System.Drawing.Size(150, 41)
        Me.simulateButton.TabIndex = 3
        Me.simulateButton.Text = "Simulate"
        Me.simulateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.simulateButton, "Proceed to Simulation run")
        Me.simulateButton.UseVisualStyleBackColor = True
        '
        'yearCombo
        '
        Me.yearCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.yearCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearCombo.FormattingEnabled = True
        Me.yearCombo.Location = New System.Drawing.Point(532, 30)
        Me.yearCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.yearCombo.Name = "yearCombo"
        Me.yearCombo.Size = New System.Drawing.Size(84, 23)
        Me.yearCombo.TabIndex = 6
        '
        'readFileButton
        '
        Me.readFileButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readFileButton.ForeColor = System.Drawing.Color.Navy
        Me.readFileButton.Image = CType(resources.GetObject("readFileButton.Image"), System.Drawing.Image)
        Me.readFileButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.readFileButton.Location = New System.Drawing.Point(64, 59)
        Me.readFileButton.Margin = New System.Windows.Forms.Padding(4)
        Me.readFileButton.Name = "readFileButton"
        Me.readFileButton.Size = New System.Drawing.Size(153, 29)
        Me.readFileButton.TabIndex = 2
        Me.readFileButton.Text = "Import File"
        Me.readFileButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.readFileButton, "Import the file selected in Step 1")
        Me.readFileButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'readInButton
        '
        Me.readInButton.BackColor = System.Drawing.SystemColors.Control
        Me.readInButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readInButton.Image = CType(resources.GetObject("readInButton.Image"), System.Drawing.Image)
        Me.readInButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.readInButton.Location = New System.Drawing.Point(641, 5)
        Me.readInButton.Margin = New System.Windows.Forms.Padding(4)
        Me.readInButton.Name = "readInButton"
        Me.readInButton.Size = New System.Drawing.Size(124, 44)
        Me.readInButton.TabIndex = 1
        Me.readInButton.Text = "Read Input" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Notepad"
        Me.readInButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.readInButton, "Open the text file on the left with Notepad")
        Me.readInButton.UseVisualStyleBackColor = False
        '
        'browseButton
        '
        Me.browseButton.BackColor = System.Drawing.SystemColors.Control
        Me.browseButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseButton.ForeColor = System.Drawing.Color.Navy
        Me.browseButton.Image = CType(resources.GetObject("browseButton.Image"), System.Drawing.Image)
        Me.browseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseButton.Location = New System.Drawing.Point(64, 5)
        Me.browseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.browseButton.Name = "browseButton"
        Me.browseButton.Size = New System.Drawing.Size(153, 42)
        Me.browseButton.TabIndex = 0
        Me.browseButton.Text = "Select Input File:"
        Me.browseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.browseButton, "Go to the folder to select input file")
        Me.browseButton.UseVisualStyleBackColor = False
        '
        'inFileNameText
        '
        Me.inFileNameText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.inFileNameText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inFileNameText.Location = New System.Drawing.Point(224, 5)
        Me.inFileNameText.Margin = New System.Windows.Forms.Padding(4)
        Me.inFileNameText.Multiline = True
        Me.inFileNameText.Name = "inFileNameText"
        Me.inFileNameText.ReadOnly = True
        Me.inFileNameText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.inFileNameText.Size = New System.Drawing.Size(409, 42)
        Me.inFileNameText.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.spaceWidthCombo)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.decimalCombo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.yearCombo)
        Me.Panel1.Controls.Add(Me.simulateButton)
        Me.Panel1.Location = New System.Drawing.Point(17, 407)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 71)
        Me.Panel1.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(425, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Pad Space width"
        '
        'spaceWidthCombo
        '
        Me.spaceWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.spaceWidthCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spaceWidthCombo.FormattingEnabled = True
        Me.spaceWidthCombo.Items.AddRange(New Object() {"8", "10", "12", "15", "18", "20"})
        Me.spaceWidthCombo.Location = New System.Drawing.Point(432, 30)
        Me.spaceWidthCombo.Name = "spaceWidthCombo"
        Me.spaceWidthCombo.Size = New System.Drawing.Size(80, 23)
        Me.spaceWidthCombo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(325, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 15)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Decimal Places"
        '
        'decimalCombo
        '
        Me.decimalCombo.AutoCompleteCustomSource.AddRange(New String() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.decimalCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.decimalCombo.FormattingEnabled = True
        Me.decimalCombo.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.Location = New System.Drawing.Point(329, 30)
        Me.decimalCombo.Name = "decimalCombo"
        Me.decimalCombo.Size = New System.Drawing.Size(82, 23)
        Me.decimalCombo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(9, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Step 3:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(525, 12)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Simulation Steps"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Step 1:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 57)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Step 2:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Location = New System.Drawing.Point(124, 504)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(199, 15)
        Me.Label23.TabIndex = 40
        Me.Label23.Text = "(C) SoftSample.example 17 Aug 2022 (xAny)"
        '
        'loadedLabel
        '
        Me.loadedLabel.AutoSize = True
        Me.loadedLabel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.loadedLabel.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadedLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.loadedLabel.Location = New System.Drawing.Point(225, 65)
        Me.loadedLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.loadedLabel.MinimumSize = New System.Drawing.Size(40, 0)
        Me.loadedLabel.Name = "loadedLabel"
        Me.loadedLabel.Size = New System.Drawing.Size(40, 17)
        Me.loadedLabel.TabIndex = 41
        '
        'updateButton
        '
        Me.updateButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updateButton.Location = New System.Drawing.Point(19, 500)
        Me.updateButton.Name = "updateButton"
        Me.updateButton.Size = New System.Drawing.Size(92, 20)
        Me.updateButton.TabIndex = 127
        Me.updateButton.Text = "Version 1.0"
        Me.ToolTip1.SetToolTip(Me.updateButton, "Click here to check if there is update")
        Me.updateButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(342, 100)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 19)
        Me.Label5.TabIndex = 128
        Me.Label5.Text = "Discrete Events:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(15, 101)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 19)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "Initial Conditions:"
        '
        'ivalueText
        '
        Me.ivalueText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ivalueText.ForeColor = System.Drawing.Color.Navy
        Me.ivalueText.Location = New System.Drawing.Point(170, 9)
        Me.ivalueText.Name = "ivalueText"
        Me.ivalueText.Size = New System.Drawing.Size(93, 22)
        Me.ivalueText.TabIndex = 131
        Me.ivalueText.Visible = False
        '
        'ivaluePanel
        '
        Me.ivaluePanel.AutoScroll = True
        Me.ivaluePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ivaluePanel.Controls.Add(Me.ivalueLabel)
        Me.ivaluePanel.Controls.Add(Me.ivalueText)
        Me.ivaluePanel.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ivaluePanel.Location = New System.Drawing.Point(19, 136)
        Me.ivaluePanel.Name = "ivaluePanel"
        Me.ivaluePanel.Size = New System.Drawing.Size(295, 264)
        Me.ivaluePanel.TabIndex = 133
        '
        'ivalueLabel
        '
        Me.ivalueLabel.AutoSize = True
        Me.ivalueLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ivalueLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ivalueLabel.Location = New System.Drawing.Point(18, 12)
        Me.ivalueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ivalueLabel.Name = "ivalueLabel"
        Me.ivalueLabel.Size = New System.Drawing.Size(113, 19)
        Me.ivalueLabel.TabIndex = 132
        Me.ivalueLabel.Text = "Initial Conditions:"
        Me.ivalueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ivalueLabel.Visible = False
        '
        'discretePanel
        '
        Me.discretePanel.AutoScroll = True
        Me.discretePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.discretePanel.Controls.Add(Me.discreteCheck)
        Me.discretePanel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.discretePanel.Location = New System.Drawing.Point(332, 135)
        Me.discretePanel.Name = "discretePanel"
        Me.discretePanel.Size = New System.Drawing.Size(433, 265)
        Me.discretePanel.TabIndex = 134
        '
        'discreteCheck
        '
        Me.discreteCheck.AutoSize = True
        Me.discreteCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.discreteCheck.Location = New System.Drawing.Point(18, 8)
        Me.discreteCheck.Name = "discreteCheck"
        Me.discreteCheck.Size = New System.Drawing.Size(349, 19)
        Me.discreteCheck.TabIndex = 134
        Me.discreteCheck.Text = "CheckBox1....................................................................---------------"
        Me.discreteCheck.UseVisualStyleBackColor = True
        Me.discreteCheck.Visible = False
        '
        'selectAllCheck
        '
        Me.selectAllCheck.AutoSize = True
        Me.selectAllCheck.Checked = True
        Me.selectAllCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.selectAllCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectAllCheck.Location = New System.Drawing.Point(476, 93)
        Me.selectAllCheck.Name = "selectAllCheck"
        Me.selectAllCheck.Size = New System.Drawing.Size(130, 34)
        Me.selectAllCheck.TabIndex = 135
        Me.selectAllCheck.Text = "Select/ DeSelect All" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Select to activate"
        Me.selectAllCheck.UseVisualStyleBackColor = True
        Me.selectAllCheck.Visible = False
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 530)
        Me.Controls.Add(Me.selectAllCheck)
        Me.Controls.Add(Me.discretePanel)
        Me.Controls.Add(Me.ivaluePanel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.updateButton)
        Me.Controls.Add(Me.loadedLabel)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.inFileNameText)
        Me.Controls.Add(Me.readInButton)
        Me.Controls.Add(Me.browseButton)
        Me.Controls.Add(Me.readFileButton)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "mainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Main"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ivaluePanel.ResumeLayout(False)
        Me.ivaluePanel.PerformLayout()
        Me.discretePanel.ResumeLayout(False)
        Me.discretePanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents simulateButton As System.Windows.Forms.Button
    Friend WithEvents yearCombo As System.Windows.Forms.ComboBox
    Friend WithEvents readFileButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents readInButton As System.Windows.Forms.Button
    Friend WithEvents browseButton As System.Windows.Forms.Button
    Friend WithEvents inFileNameText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents loadedLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents decimalCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents spaceWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents updateButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ivalueText As System.Windows.Forms.TextBox
    Friend WithEvents ivaluePanel As System.Windows.Forms.Panel
    Friend WithEvents discretePanel As System.Windows.Forms.Panel
    Friend WithEvents discreteCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ivalueLabel As System.Windows.Forms.Label
    Friend WithEvents selectAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
