<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class plotForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(plotForm))
        Me.irtGraph = New System.Windows.Forms.PictureBox()
        Me.recordLabel = New System.Windows.Forms.Label()
        Me.quitCmd = New System.Windows.Forms.Button()
        Me.nextButton = New System.Windows.Forms.Button()
        Me.previousButton = New System.Windows.Forms.Button()
        Me.topButton = New System.Windows.Forms.Button()
        Me.endButton = New System.Windows.Forms.Button()
        Me.navigatePanel = New System.Windows.Forms.Panel()
        Me.blueText = New System.Windows.Forms.TextBox()
        Me.greenText = New System.Windows.Forms.TextBox()
        Me.redText = New System.Windows.Forms.TextBox()
        Me.blackText = New System.Windows.Forms.TextBox()
        Me.purpleText = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.penWidthCombo = New System.Windows.Forms.ComboBox()
        Me.changeBoundButton = New System.Windows.Forms.Button()
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navigatePanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'irtGraph
        '
        Me.irtGraph.BackColor = System.Drawing.Color.WhiteSmoke
        Me.irtGraph.Location = New System.Drawing.Point(12, 36)
        Me.irtGraph.Name = "irtGraph"
        Me.irtGraph.Size = New System.Drawing.Size(754, 430)
        Me.irtGraph.TabIndex = 0
        Me.irtGraph.TabStop = False
        '
        'recordLabel
        '
        Me.recordLabel.AutoSize = True
        Me.recordLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recordLabel.ForeColor = System.Drawing.Color.Navy
        Me.recordLabel.Location = New System.Drawing.Point(6, 12)
        Me.recordLabel.Name = "recordLabel"
        Me.recordLabel.Size = New System.Drawing.Size(71, 15)
        Me.recordLabel.TabIndex = 0
        Me.recordLabel.Text = "Raw Scores"
        '
        'quitCmd
        '
        Me.quitCmd.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quitCmd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.quitCmd.Image = CType(resources.GetObject("quitCmd.Image"), System.Drawing.Image)
        Me.quitCmd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.quitCmd.Location = New System.Drawing.Point(618, 477)
        Me.quitCmd.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.quitCmd.Name = "quitCmd"
        Me.quitCmd.Size = New System.Drawing.Size(153, 35)
        Me.quitCmd.TabIndex = 10
        Me.quitCmd.Text = "Quit and Restart"
        Me.quitCmd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.quitCmd.UseVisualStyleBackColor = True
        '
        'nextButton
        '
        Me.nextButton.Image = CType(resources.GetObject("nextButton.Image"), System.Drawing.Image)
        Me.nextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.nextButton.Location = New System.Drawing.Point(64, 6)
        Me.nextButton.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.nextButton.Name = "nextButton"
        Me.nextButton.Size = New System.Drawing.Size(27, 35)
        Me.nextButton.TabIndex = 3
        Me.nextButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.nextButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Image = CType(resources.GetObject("previousButton.Image"), System.Drawing.Image)
        Me.previousButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.previousButton.Location = New System.Drawing.Point(34, 6)
        Me.previousButton.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(28, 35)
        Me.previousButton.TabIndex = 2
        Me.previousButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'topButton
        '
        Me.topButton.Image = CType(resources.GetObject("topButton.Image"), System.Drawing.Image)
        Me.topButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.topButton.Location = New System.Drawing.Point(7, 6)
        Me.topButton.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.topButton.Name = "topButton"
        Me.topButton.Size = New System.Drawing.Size(24, 35)
        Me.topButton.TabIndex = 1
        Me.topButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.topButton.UseVisualStyleBackColor = True
        '
        'endButton
        '
        Me.endButton.Image = CType(resources.GetObject("endButton.Image"), System.Drawing.Image)
        Me.endButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.endButton.Location = New System.Drawing.Point(90, 6)
        Me.endButton.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.endButton.Name = "endButton"
        Me.endButton.Size = New System.Drawing.Size(24, 35)
        Me.endButton.TabIndex = 4
        Me.endButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.endButton.UseVisualStyleBackColor = True
        '
        'navigatePanel
        '
        Me.navigatePanel.Controls.Add(Me.nextButton)
        Me.navigatePanel.Controls.Add(Me.previousButton)
        Me.navigatePanel.Controls.Add(Me.endButton)
        Me.navigatePanel.Controls.Add(Me.topButton)
        Me.navigatePanel.Location = New System.Drawing.Point(489, 474)
        Me.navigatePanel.Name = "navigatePanel"
        Me.navigatePanel.Size = New System.Drawing.Size(118, 46)
        Me.navigatePanel.TabIndex = 14
        Me.navigatePanel.Visible = False
        '
        'blueText
        '
        Me.blueText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.blueText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.blueText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blueText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.blueText.Location = New System.Drawing.Point(4, 6)
        Me.blueText.Name = "blueText"
        Me.blueText.ReadOnly = True
        Me.blueText.Size = New System.Drawing.Size(220, 21)
        Me.blueText.TabIndex = 7
        Me.blueText.Visible = False
        '
        'greenText
        '
        Me.greenText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.greenText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.greenText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.greenText.ForeColor = System.Drawing.Color.Green
        Me.greenText.Location = New System.Drawing.Point(228, 0)
        Me.greenText.Name = "greenText"
        Me.greenText.ReadOnly = True
        Me.greenText.Size = New System.Drawing.Size(220, 21)
        Me.greenText.TabIndex = 6
        Me.greenText.Visible = False
        '
        'redText
        '
        Me.redText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.redText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.redText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.redText.ForeColor = System.Drawing.Color.Red
        Me.redText.Location = New System.Drawing.Point(3, 0)
        Me.redText.Name = "redText"
        Me.redText.ReadOnly = True
        Me.redText.Size = New System.Drawing.Size(219, 21)
        Me.redText.TabIndex = 5
        Me.redText.Visible = False
        '
        'blackText
        '
        Me.blackText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.blackText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.blackText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blackText.ForeColor = System.Drawing.Color.Black
        Me.blackText.Location = New System.Drawing.Point(242, 5)
        Me.blackText.Name = "blackText"
        Me.blackText.ReadOnly = True
        Me.blackText.Size = New System.Drawing.Size(220, 21)
        Me.blackText.TabIndex = 9
        Me.blackText.Visible = False
        '
        'purpleText
        '
        Me.purpleText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.purpleText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.purpleText.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.purpleText.ForeColor = System.Drawing.Color.Purple
        Me.purpleText.Location = New System.Drawing.Point(3, 32)
        Me.purpleText.Name = "purpleText"
        Me.purpleText.ReadOnly = True
        Me.purpleText.Size = New System.Drawing.Size(220, 21)
        Me.purpleText.TabIndex = 8
        Me.purpleText.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.redText)
        Me.Panel1.Controls.Add(Me.greenText)
        Me.Panel1.Location = New System.Drawing.Point(163, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(455, 26)
        Me.Panel1.TabIndex = 26
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.penWidthCombo)
        Me.Panel2.Controls.Add(Me.blueText)
        Me.Panel2.Controls.Add(Me.blackText)
        Me.Panel2.Controls.Add(Me.purpleText)
        Me.Panel2.Location = New System.Drawing.Point(9, 469)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(468, 55)
        Me.Panel2.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(244, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Graph Pen Width:"
        '
        'penWidthCombo
        '
        Me.penWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.penWidthCombo.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.penWidthCombo.FormattingEnabled = True
        Me.penWidthCombo.Items.AddRange(New Object() {"2", "3", "4"})
        Me.penWidthCombo.Location = New System.Drawing.Point(376, 30)
        Me.penWidthCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.penWidthCombo.Name = "penWidthCombo"
        Me.penWidthCombo.Size = New System.Drawing.Size(84, 21)
        Me.penWidthCombo.TabIndex = 0
        '
        'changeBoundButton
        '
        Me.changeBoundButton.Image = CType(resources.GetObject("changeBoundButton.Image"), System.Drawing.Image)
        Me.changeBoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.changeBoundButton.Location = New System.Drawing.Point(628, 6)
        Me.changeBoundButton.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.changeBoundButton.Name = "changeBoundButton"
        Me.changeBoundButton.Size = New System.Drawing.Size(138, 25)
        Me.changeBoundButton.TabIndex = 28
        Me.changeBoundButton.Text = "Change Boundary"
        Me.changeBoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.changeBoundButton.UseVisualStyleBackColor = True
        '
        'plotForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 530)
        Me.Controls.Add(Me.changeBoundButton)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.navigatePanel)
        Me.Controls.Add(Me.quitCmd)
        Me.Controls.Add(Me.recordLabel)
        Me.Controls.Add(Me.irtGraph)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "plotForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "irtForm"
        CType(Me.irtGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navigatePanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents irtGraph As System.Windows.Forms.PictureBox
    Friend WithEvents recordLabel As System.Windows.Forms.Label
    Friend WithEvents quitCmd As System.Windows.Forms.Button
    Friend WithEvents nextButton As System.Windows.Forms.Button
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents topButton As System.Windows.Forms.Button
    Friend WithEvents endButton As System.Windows.Forms.Button
    Friend WithEvents navigatePanel As System.Windows.Forms.Panel
    Friend WithEvents blueText As System.Windows.Forms.TextBox
    Friend WithEvents greenText As System.Windows.Forms.TextBox
    Friend WithEvents redText As System.Windows.Forms.TextBox
    Friend WithEvents blackText As System.Windows.Forms.TextBox
    Friend WithEvents purpleText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents penWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents changeBoundButton As System.Windows.Forms.Button
End Class
