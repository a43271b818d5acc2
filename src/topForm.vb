''' <summary>
''' A container form that shows one child form at a time inside itself and keeps it in currentForm.
''' goForm closes the previous child, makes this form its parent, pins the new child to the top-left
''' corner and resets the menus through unSuppress. The menu handlers open the simulation, export
''' and plot-export views, apply zoom factors through the shared reSizeObject, open the user guide,
''' and save an encrypted settings profile. Each view's menu item is disabled while that view is
''' showing and is enabled again when the view changes. On load, the main simulation view opens
''' first.
''' </summary>
Public Class topForm

    ''' <summary>
    ''' This is the child form now showing. It is Nothing until the load handler runs the Sim
    ''' handler, and goForm calls Close on it without checking.
    ''' </summary>
    Private currentForm As Form

    Private Sub topForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' previousZoomSize is set to 1 before the comparison. So the form is resized at load
        ' whenever currentZoomSize is any other factor, for example 1.2.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If


        ' This reuses the Sim menu handler to open mainForm as the first child.
        Call SimToolStripMenuItem_Click(sender, e)
        Me.MaximizeBox = False

        Exit Sub
ErrorHandler:
        MsgBox("TopForm: " & Err.Description)
    End Sub
    Private Sub SimToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        ' On the first call, from the load handler, no child exists yet, so nothing is closed.
        If Not IsNothing(currentForm) Then
            currentForm.Close()
        End If
        mainForm.MdiParent = Me
        mainForm.Show()
        ' The position is set after Show so the child sits at the origin of the container's client
        ' area.
        mainForm.Top = 0
        mainForm.Left = 0
        currentForm = mainForm
        ' unSuppress enables every view item. Then the Sim item is turned off because the main
        ' view is now active.
        unSuppress()
        SimToolStripMenuItem.Enabled = False

        Exit Sub
ErrorHandler:
        MsgBox("TopForm: " & Err.Description)
    End Sub
    ''' <summary>
    ''' f becomes currentForm before it is shown, so the zoom handlers resize this form from then
    ''' on.
    ''' </summary>
    Public Sub goForm(ByRef f As Form)
        On Error GoTo ErrorHandler
        currentForm.Close()
        currentForm = f
        unSuppress()
        f.MdiParent = Me
        f.Show()
        f.Top = 0
        f.Left = 0
        ' The Sim item is disabled only when the target's Name is exactly "mainForm".
        If f.Name = "mainForm" Then
            SimToolStripMenuItem.Enabled = False
        End If
        Exit Sub
ErrorHandler:
        MsgBox("TopForm: " & Err.Description)
    End Sub
    ''' <summary>
    ''' This resets the menu state: Export Data and Sim are enabled, and Export Current Plot is
    ''' disabled.
    ''' </summary>
    Private Sub unSuppress()
        ExportDataToolStripMenuItem.Enabled = True
        SimToolStripMenuItem.Enabled = True
        ExportCurrentPlotToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' This also handles SimToolStripMenuItem.Click, so it runs alongside the Sim handler on the
    ''' same click.
    ''' </summary>
    Private Sub resetMenuItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimToolStripMenuItem.Click
        unSuppress()
        SimToolStripMenuItem.Enabled = False
    End Sub
    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        ' Export needs printVariables with an upper bound of at least 2, which means three
        ' entries. Its first entry's historicData must pass the same test. An upper bound of 1 in
        ' either place shows "No data to export".
        If IsNothing(printVariables) Then
            MsgBox("No data to export")
        ElseIf UBound(printVariables) < 2 Then
            MsgBox("No data to export")
        ElseIf IsNothing(printVariables(0).historicData) Then
            MsgBox("No data to export")
        ElseIf UBound(printVariables(0).historicData) < 2 Then
            MsgBox("No data to export")
        Else
            unSuppress()
            ExportDataToolStripMenuItem.Enabled = False

            Me.goForm(exportForm)
        End If
    End Sub
    Private Sub ExportCurrentPlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCurrentPlotToolStripMenuItem.Click
        ' These are the same data checks as Export Data, but this handler opens exportForm2.
        If IsNothing(printVariables) Then
            MsgBox("No data to export")
        ElseIf UBound(printVariables) < 2 Then
            MsgBox("No data to export")
        ElseIf IsNothing(printVariables(0).historicData) Then
            MsgBox("No data to export")
        ElseIf UBound(printVariables(0).historicData) < 2 Then
            MsgBox("No data to export")
        Else
            unSuppress()
            ExportCurrentPlotToolStripMenuItem.Enabled = False

            Me.goForm(exportForm2)
        End If
    End Sub
    Private Sub ChangeLicenseInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeLicenseInfoToolStripMenuItem.Click
        enterLicenseForm.ShowDialog()
    End Sub

    Private Sub ZoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomToolStripMenuItem.Click
        ' This disables the zoom option that matches the current factor. The checks use exact
        ' equality, so any other factor leaves every option enabled.
        If currentZoomSize = 1.0 Then
            X10ToolStripMenuItem.Enabled = False
        ElseIf currentZoomSize = 1.2 Then
            X12ToolStripMenuItem.Enabled = False
        ElseIf currentZoomSize = 1.5 Then
            X15ToolStripMenuItem.Enabled = False
        End If
    End Sub
    Private Sub X15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X15ToolStripMenuItem.Click
        ' The first time any zoom option is chosen, reSizeObject is created if needed and the
        ' original sizes are recorded from this form.
        If Not originalSizesLoaded Then
            If reSizeObject Is Nothing Then
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If

        Me.ZoomToolStripMenuItem.Enabled = True
        ' Every zoom option is enabled again, and then only the chosen one is disabled below.
        For n = 0 To Me.ZoomToolStripMenuItem.DropDownItems.Count - 1
            Me.ZoomToolStripMenuItem.DropDownItems(n).Enabled = True
        Next
        currentZoomSize = 1.5
        ' Only the current child is resized, using the new currentZoomSize.
        reSizeObject.resizeForm(currentForm)
        X15ToolStripMenuItem.Enabled = False
    End Sub
    Private Sub X12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X12ToolStripMenuItem.Click
        If Not originalSizesLoaded Then
            If reSizeObject Is Nothing Then
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If

        Me.ZoomToolStripMenuItem.Enabled = True
        For n = 0 To Me.ZoomToolStripMenuItem.DropDownItems.Count - 1
            Me.ZoomToolStripMenuItem.DropDownItems(n).Enabled = True
        Next
        currentZoomSize = 1.2
        reSizeObject.resizeForm(currentForm)
        X12ToolStripMenuItem.Enabled = False
    End Sub
    Private Sub X10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X10ToolStripMenuItem.Click
        If Not originalSizesLoaded Then
            If reSizeObject Is Nothing Then
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If

        Me.ZoomToolStripMenuItem.Enabled = True
        For n = 0 To Me.ZoomToolStripMenuItem.DropDownItems.Count - 1
            Me.ZoomToolStripMenuItem.DropDownItems(n).Enabled = True
        Next
        currentZoomSize = 1.0
        reSizeObject.resizeForm(currentForm)
        X10ToolStripMenuItem.Enabled = False
    End Sub
    Private Sub UserGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        On Error GoTo ErrorHandler

        Dim guidePath As String
        ' The guide is expected in the program's startup folder. Process.Start opens it with the
        ' associated viewer, and any failure goes to the message box.
        guidePath = Application.StartupPath & "\" & "SimSim-UserGuide.pdf"

        Process.Start(guidePath)

        Exit Sub
ErrorHandler:
        MsgBox("TopForm: " & Err.Description)
    End Sub
    Private Sub SaveProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProfileToolStripMenuItem.Click
        Dim firstMessage As String = ""
        On Error GoTo ErrorHandler
        ' The slot order is fixed: 0 is the default directory, 3 is the export path, and the rest
        ' are psv settings.
        profiles(0) = defaultDirectory
        profiles(1) = psv.graphPenWidth
        profiles(2) = psv.plotsPerPage
        profiles(3) = exportPath
        profiles(4) = psv.delimiterComboSelectedIndex
        profiles(5) = psv.spaceWidthSelectedIndex
        profiles(6) = psv.decimalComboSelectedIndex
        profiles(7) = psv.plotDataComboSelectedIndex
        profiles(8) = psv.scaleComboSelectedindex
        profiles(9) = psv.selectAllDiscrete

        Dim i As Integer
        Dim str As String
        str = profiles(0)

        ' This joins the slots with commas, so ten values give one line with nine commas.
        For i = 1 To UBound(profiles)
            str = str & "," & profiles(i)
        Next
        ' The text encrypted below has three lines separated by line feeds: license, user name,
        ' then the profile values.
        firstMessage = "License: " & license
        firstMessage = firstMessage & vbLf & "UserName: " & userName
        firstMessage = firstMessage & vbLf & str
        Dim enc As String = encrypt(firstMessage)
        Dim fileWriter2 As System.IO.StreamWriter
        ' Passing False overwrites any existing file instead of appending to it.
        fileWriter2 = New System.IO.StreamWriter(Application.StartupPath & "\" & "SS-System.txt", False)
        fileWriter2.Write(enc)
        fileWriter2.Close()
        MsgBox("User Profile Saved")
        Exit Sub
ErrorHandler:
        MsgBox("TopForm: " & Err.Description)
    End Sub
    ''' <summary>
    ''' End stops the whole application at once, without the usual form closing steps.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        End
    End Sub

End Class
