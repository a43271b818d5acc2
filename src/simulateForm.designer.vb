<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class simulateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(simulateForm))
        Me.spaceWidthCombo = New System.Windows.Forms.ComboBox()
        Me.plotPerPageCombo = New System.Windows.Forms.ComboBox()
        Me.decimalCombo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.simulateButton = New System.Windows.Forms.Button()
        Me.yearCombo = New System.Windows.Forms.ComboBox()
        Me.Output = New System.Windows.Forms.ListBox()
        Me.scaleCombo = New System.Windows.Forms.ComboBox()
        Me.plotDataCombo = New System.Windows.Forms.ComboBox()
        Me.plotButton = New System.Windows.Forms.Button()
        Me.exitButton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'spaceWidthCombo
        '
        Me.spaceWidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.spaceWidthCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spaceWidthCombo.FormattingEnabled = True
        Me.spaceWidthCombo.Items.AddRange(New Object() {"8", "10", "12", "15", "18", "20"})
        Me.spaceWidthCombo.Location = New System.Drawing.Point(319, 35)
        Me.spaceWidthCombo.Name = "spaceWidthCombo"
        Me.spaceWidthCombo.Size = New System.Drawing.Size(80, 23)
        Me.spaceWidthCombo.TabIndex = 21
        '
        'plotPerPageCombo
        '
        Me.plotPerPageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotPerPageCombo.FormattingEnabled = True
        Me.plotPerPageCombo.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.plotPerPageCombo.Location = New System.Drawing.Point(555, 487)
        Me.plotPerPageCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.plotPerPageCombo.Name = "plotPerPageCombo"
        Me.plotPerPageCombo.Size = New System.Drawing.Size(54, 23)
        Me.plotPerPageCombo.TabIndex = 26
        '
        'decimalCombo
        '
        Me.decimalCombo.AutoCompleteCustomSource.AddRange(New String() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.decimalCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.decimalCombo.FormattingEnabled = True
        Me.decimalCombo.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.decimalCombo.Location = New System.Drawing.Point(216, 35)
        Me.decimalCombo.Name = "decimalCombo"
        Me.decimalCombo.Size = New System.Drawing.Size(82, 23)
        Me.decimalCombo.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(464, 491)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Plot(s) / Page:"
        '
        'simulateButton
        '
        Me.simulateButton.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simulateButton.ForeColor = System.Drawing.Color.Navy
        Me.simulateButton.Image = CType(resources.GetObject("simulateButton.Image"), System.Drawing.Image)
        Me.simulateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.simulateButton.Location = New System.Drawing.Point(28, 17)
        Me.simulateButton.Margin = New System.Windows.Forms.Padding(4)
        Me.simulateButton.Name = "simulateButton"
        Me.simulateButton.Size = New System.Drawing.Size(150, 41)
        Me.simulateButton.TabIndex = 19
        Me.simulateButton.Text = "Re-Simulate"
        Me.simulateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.simulateButton, "Re-run simulation with (new) parameters on the right")
        Me.simulateButton.UseVisualStyleBackColor = True
        '
        'yearCombo
        '
        Me.yearCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.yearCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearCombo.FormattingEnabled = True
        Me.yearCombo.Location = New System.Drawing.Point(419, 35)
        Me.yearCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.yearCombo.Name = "yearCombo"
        Me.yearCombo.Size = New System.Drawing.Size(84, 23)
        Me.yearCombo.TabIndex = 22
        '
        'Output
        '
        Me.Output.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Output.FormattingEnabled = True
        Me.Output.HorizontalScrollbar = True
        Me.Output.ItemHeight = 16
        Me.Output.Location = New System.Drawing.Point(12, 70)
        Me.Output.Name = "Output"
        Me.Output.ScrollAlwaysVisible = True
        Me.Output.Size = New System.Drawing.Size(754, 404)
        Me.Output.TabIndex = 28
        '
        'scaleCombo
        '
        Me.scaleCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.scaleCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scaleCombo.FormattingEnabled = True
        Me.scaleCombo.Items.AddRange(New Object() {"Own Scale", "-2.5 to 2.5"})
        Me.scaleCombo.Location = New System.Drawing.Point(317, 487)
        Me.scaleCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.scaleCombo.Name = "scaleCombo"
        Me.scaleCombo.Size = New System.Drawing.Size(128, 23)
        Me.scaleCombo.TabIndex = 25
        '
        'plotDataCombo
        '
        Me.plotDataCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.plotDataCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plotDataCombo.FormattingEnabled = True
        Me.plotDataCombo.Location = New System.Drawing.Point(187, 487)
        Me.plotDataCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.plotDataCombo.Name = "plotDataCombo"
        Me.plotDataCombo.Size = New System.Drawing.Size(115, 23)
        Me.plotDataCombo.TabIndex = 24
        '
        'plotButton
        '
        Me.plotButton.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plotButton.ForeColor = System.Drawing.Color.Navy
        Me.plotButton.Image = CType(resources.GetObject("plotButton.Image"), System.Drawing.Image)
        Me.plotButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.plotButton.Location = New System.Drawing.Point(12, 487)
        Me.plotButton.Margin = New System.Windows.Forms.Padding(4)
        Me.plotButton.Name = "plotButton"
        Me.plotButton.Size = New System.Drawing.Size(166, 30)
        Me.plotButton.TabIndex = 23
        Me.plotButton.Text = "Plot"
        Me.plotButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.plotButton, "Plot graphs with (new) parameters on right")
        Me.plotButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(617, 486)
        Me.exitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(147, 35)
        Me.exitButton.TabIndex = 27
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.exitButton, "Back to Previous Screen")
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(309, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 15)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Pad Space width"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(209, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 15)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Decimal Places"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(415, 17)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Simulation Steps"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(533, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 30)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "[Changes effecitve only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after Re-simulate.]"
        '
        'simulateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 530)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.spaceWidthCombo)
        Me.Controls.Add(Me.plotPerPageCombo)
        Me.Controls.Add(Me.decimalCombo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.simulateButton)
        Me.Controls.Add(Me.yearCombo)
        Me.Controls.Add(Me.Output)
        Me.Controls.Add(Me.scaleCombo)
        Me.Controls.Add(Me.plotDataCombo)
        Me.Controls.Add(Me.plotButton)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "simulateForm"
        Me.Text = "simulateForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents spaceWidthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents plotPerPageCombo As System.Windows.Forms.ComboBox
    Friend WithEvents decimalCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents simulateButton As System.Windows.Forms.Button
    Friend WithEvents yearCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Output As System.Windows.Forms.ListBox
    Friend WithEvents scaleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents plotDataCombo As System.Windows.Forms.ComboBox
    Friend WithEvents plotButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
