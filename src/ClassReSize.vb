' Records the starting geometry and font size of a main form and of the other Form types in its
' assembly, then rescales forms to the zoom factor in currentZoomSize. recordOriginalSizes fills
' entry 0 of originalSizes from the form it is given, and the later entries by creating one
' instance of each other Form type. resizeForm applies entry 0 to My.Forms.topForm and the
' matching named entry to the form it is passed, walking nested controls through reSizeSubControls
' and replacing fonts through getChangeFont. recordOriginalSizes must run before resizeForm,
' because resizeForm reads originalSizes(0) directly. Each resize stores previousZoomSize, which
' getScaled divides by for controls that have no recorded entry.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports VB = Microsoft.VisualBasic

Imports System
Imports System.Windows.Forms

'***************************************************************************************************
' Class to resize controls on forms. It needs to run in Form Resize event
' after typical procedure to Incremental or Full Screen Resize of elements
'***************************************************************************************************
Public Class ClassReSize


    'original property control sizes 
    Structure originalType
        Dim formName As String
        Dim width As Integer
        Dim height As Integer
        Dim top As Integer
        Dim left As Integer
        Dim fontSize As Single

        ''' <summary>
        ''' These parallel arrays are indexed by position in the form's Controls collection, so a
        ''' control's slot depends on the form's control order staying the same between recording
        ''' and resizing; fontSizes is filled only for entries 1 and above.
        ''' </summary>
        Dim widths() As Integer      'sizes of primary parent controls
        Dim heights() As Integer
        Dim tops() As Integer
        Dim lefts() As Integer
        Dim controlName() As String
        Dim fontSizes() As Single
        ''' <summary>
        ''' Every nested control of the form sits in this one flat array, in no tree order, and is
        ''' found again by name; recording creates slot 0 empty before anything is added.
        ''' </summary>
        Dim subControls() As subControlType  'for sub controls of primary parent controls
    End Structure

    'for subcontrols
    Structure subControlType
        Dim accessibleName As String
        Dim subControlName As String
        Dim width As Integer
        Dim height As Integer
        Dim top As Integer
        Dim left As Integer
        Dim fontSize As Single

    End Structure

    ''' <summary>
    ''' Entry 0 describes the form passed to recordOriginalSizes; entries 1 and up follow the order
    ''' in which other Form types are found in the assembly.
    ''' </summary>
    Public originalSizes() As originalType


    ''' <summary>
    ''' A child whose name is found in the form's flat subControls list is set to its recorded size
    ''' times currentZoomSize. A child with no match is rescaled from its current size by getScaled,
    ''' so repeated zooms do not compound. For example, a recorded width of 100 at zoom 1.2 becomes
    ''' 120. Because the first name match wins, controls with the same name anywhere in one form
    ''' share a record.
    ''' </summary>
    Private Sub reSizeSubControls(ByRef c As Control, targetIndex As Integer, startingIndex As Integer)
        On Error GoTo err_

        Dim index As Integer
        Dim i As Integer, j As Integer
        Dim foundSub As Boolean
        For i = 0 To c.Controls.Count - 1
            foundSub = False
            j = 0
            Do While foundSub = False And j <= UBound(originalSizes(targetIndex).subControls)
                If c.Controls(i).Name = originalSizes(targetIndex).subControls(j).subControlName Then
                    index = j
                    foundSub = True
                End If
                j += 1
            Loop

            ' With no record, mode 1 and subIndex -1 make getChangeFont use a base size of 9.75,
            ' and the control is moved down 2 extra pixels.
            If foundSub = False Then
                'does not yet exist in subControl array
                c.Controls(i).Font = getChangeFont(c.Controls(i).Font, 0, 1, -1)
                c.Controls(i).Width = getScaled(c.Controls(i).Width)
                c.Controls(i).Height = getScaled(c.Controls(i).Height)
                c.Controls(i).Left = getScaled(c.Controls(i).Left)
                c.Controls(i).Top = getScaled(c.Controls(i).Top) + 2

            Else
                c.Controls(i).Width = CInt(originalSizes(targetIndex).subControls(index).width * currentZoomSize)
                c.Controls(i).Height = CInt(originalSizes(targetIndex).subControls(index).height * currentZoomSize)
                c.Controls(i).Left = CInt(originalSizes(targetIndex).subControls(index).left * currentZoomSize)
                c.Controls(i).Top = CInt(originalSizes(targetIndex).subControls(index).top * currentZoomSize)
                c.Controls(i).Font = getChangeFont(c.Controls(i).Font, targetIndex, 2, index)
                startingIndex += 1
            End If
            ' PictureBox controls are detected from the type name in ToString, and their image is
            ' redrawn at the new size.
            If InStr(UCase(c.Controls(i).ToString), ".PICTUREBOX") > 0 Then
                reSizePicture(c.Controls(i))
            End If
            ' Deeper levels pass the same targetIndex, so all of them search the same flat list.
            If c.Controls(i).Controls.Count > 0 Then
                reSizeSubControls(c.Controls(i), targetIndex, startingIndex)
            End If
        Next
        'hack for order of items in classifyPanel
        If c.Name = "classifyPanel" Then
            ' The controls of the panel named classifyPanel are copied out, removed and added back
            ' in the same order.
            Dim tempo(c.Controls.Count - 1) As Control
            c.Controls.CopyTo(tempo, 0)
            c.Controls.Clear()
            For i = 0 To UBound(tempo)

                c.Controls.Add(tempo(i))
            Next


        End If


        Exit Sub

err_:
        ' Any error shows this message and abandons the remaining children at this level.
        MsgBox("ClassReSize:ReSizeSubControls::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Copies the current image, draws it stretched onto a new bitmap the size of the control, and
    ''' assigns that bitmap to the control. An exception, for example when there is no image, is
    ''' swallowed and leaves the image as it was.
    ''' </summary>
    Private Sub reSizePicture(ByRef controlObject As Control)
        Dim px As PictureBox = controlObject
        Dim bmp As Bitmap
        Try
            Dim bmp2 As New Bitmap(px.Image)
            bmp = New Bitmap(controlObject.Width, controlObject.Height)
            Dim h As Graphics = Graphics.FromImage(bmp)
            h.DrawImage(bmp2, 0, 0, bmp.Width + 1, bmp.Height + 1)
            h.Dispose()
            bmp2.Dispose()
            px.Image = bmp
        Catch ex As Exception

        End Try
    End Sub

    Public Sub resizeForm(ByRef f As Windows.Forms.Form)
        ' Any error jumps to the message at err_ and leaves the remaining controls at their old
        ' size.
        On Error GoTo err_

        Dim i As Integer, j As Integer, index As Integer
        Dim formLeft As Integer, formTop As Integer, labelLeft As Integer, labelTop As Integer
        Dim foundForm As Boolean
        Dim sizeAdjust() As Single
        ReDim sizeAdjust(1)
        sizeAdjust(0) = 0
        sizeAdjust(1) = 0
        ' Below zoom 0.81, padding is added to the main form. Recorded at 800x600 and zoomed to
        ' 0.8, it becomes 648 wide (640+8) and 490 high (480+10).
        If currentZoomSize < 0.81 Then
            sizeAdjust(0) = 10
            sizeAdjust(1) = 8
        End If
        Dim tempF As Form = My.Forms.topForm

        ' labelLeft and labelTop are the centre recorded for entry 0, while formLeft and formTop
        ' are the form's current centre, taken before its size changes.
        labelLeft = CInt(originalSizes(0).left + Int(0.5 * originalSizes(0).width))
        labelTop = CInt(originalSizes(0).top + Int(0.5 * originalSizes(0).height))
        formLeft = CInt(tempF.Left + Int(0.5 * tempF.Width))
        formTop = CInt(tempF.Top + Int(0.5 * tempF.Height))
        tempF.Width = CInt(originalSizes(0).width * currentZoomSize + sizeAdjust(1))
        tempF.Height = CInt(originalSizes(0).height * currentZoomSize + sizeAdjust(0))

        'Scaling algorithm for centering based on mid point of labels box and mid point of screen forms

        Dim adjust As Single
        If currentZoomSize = 1 Then
            tempF.Top = originalSizes(0).top
            tempF.Left = originalSizes(0).left
        Else
            ' At zoom 1.2 with a recorded top of 100 and height of 600, adjust is
            ' 0.5*(720-600)=60. If the centre has not moved, the top becomes 40, so the larger
            ' form keeps its midpoint. Negative positions are clamped to 0. At zoom exactly 1, the
            ' form goes back to its recorded place.
            adjust = originalSizes(0).height
            adjust = 0.5 * (currentZoomSize * adjust - adjust)
            tempF.Top = CInt(originalSizes(0).top - Int(adjust) + (formTop - labelTop))
            If tempF.Top < 0 Then
                tempF.Top = 0
            End If
            adjust = originalSizes(0).width
            adjust = 0.5 * (currentZoomSize * adjust - adjust)
            tempF.Left = CInt(originalSizes(0).left - Int(adjust) + (formLeft - labelLeft))
            If tempF.Left < 0 Then
                tempF.Left = 0
            End If
        End If
        ' This loop assumes topForm has the same controls in the same order as when entry 0 was
        ' recorded; an extra control goes past the arrays and ends at err_.
        For i = 0 To tempF.Controls.Count - 1
            tempF.Controls(i).Width = CInt(originalSizes(0).widths(i) * currentZoomSize)
            tempF.Controls(i).Height = CInt(originalSizes(0).heights(i) * currentZoomSize)
            ' Mode 0 takes the base size from entry 0's fontSize, the frame's own font size.
            tempF.Controls(i).Font = getChangeFont(My.Forms.topForm.Controls(i).Font, 0, 0, 0)
            tempF.Controls(i).Left = CInt(originalSizes(0).lefts(i) * currentZoomSize)
            tempF.Controls(i).Top = CInt(originalSizes(0).tops(i) * currentZoomSize)
        Next
        'entry 0 holds topForm, so the search starts at 1

        j = 1

        ' Entry names are compared without regard to case, and the first match is used.
        Do While foundForm = False And j <= UBound(originalSizes)
            If UCase(originalSizes(j).formName) = UCase(f.Name) Then
                index = j
                foundForm = True
            End If
            j += 1
        Loop
        ' An unknown form name returns before the form is touched, and previousZoomSize stays
        ' unchanged.
        If foundForm = False Then
            MsgBox("ReSizeFormError")
            Exit Sub
        End If

        f.Width = CInt(originalSizes(index).width * currentZoomSize)
        f.Height = CInt(originalSizes(index).height * currentZoomSize)

        For i = 0 To f.Controls.Count - 1
            f.Controls(i).Width = CInt(originalSizes(index).widths(i) * currentZoomSize)
            f.Controls(i).Height = CInt(originalSizes(index).heights(i) * currentZoomSize)
            f.Controls(i).Left = CInt(originalSizes(index).lefts(i) * currentZoomSize)
            f.Controls(i).Top = CInt(originalSizes(index).tops(i) * currentZoomSize)
            ' Mode 1 with index i takes the base font size from fontSizes(i) for this entry.
            f.Controls(i).Font = getChangeFont(f.Controls(i).Font, index, 1, i)
            If InStr(UCase(f.Controls(i).ToString), ".PICTUREBOX") > 0 Then
                reSizePicture(f.Controls(i))
            End If
            If f.Controls(i).Controls.Count > 0 Then
                reSizeSubControls(f.Controls(i), index, 0)
            End If

        Next
        ' The next getScaled call divides by this value, so unrecorded controls are scaled
        ' relative to the size they have now.
        previousZoomSize = currentZoomSize

        Exit Sub

err_:
        MsgBox("ClassReSize:ResizeForm::" & Err.Description)

    End Sub
    ''' <summary>
    ''' Builds a new font rather than scaling the one it is given. Fonts whose names contain
    ''' Microsoft are returned unchanged. Courier fonts become Courier New and all others become
    ''' Times New Roman. Bold is kept, bold with italic is kept, and italic alone becomes regular.
    ''' The mode picks the recorded base size, and the zoom band maps that size to a fixed step: a
    ''' base of 12 gives 10.2 at zoom 0.75, 12 at zoom 1.0 and 14.25 at zoom 1.15. On error, a
    ''' message is shown and Nothing is returned.
    ''' </summary>
    Public Function getChangeFont(ByRef cf As Font, targetIndex As Integer, mode As Integer, subIndex As Integer) As Font
        '0 for Form
        '1 for control
        '2 for subcontrols

        On Error GoTo err_


        Dim fSize As Single
        If InStr(UCase(cf.Name), "MICROSOFT") > 0 Then
            Return cf
        End If
        Dim fontName As String
        If InStr(UCase(cf.Name), "COURIER") > 0 Then
            fontName = "Courier New"
        Else
            fontName = "Times New Roman"
        End If
        Dim style As FontStyle
        If cf.Bold Then
            style = FontStyle.Bold
        Else
            style = FontStyle.Regular
        End If
        If cf.Bold And cf.Italic Then
            style = FontStyle.Bold Or FontStyle.Italic
        End If
        Dim ofs As Single
        If mode = 0 Then
            ofs = originalSizes(targetIndex).fontSize
        Else
            If mode = 1 Then
                If subIndex < 0 Then
                    ofs = 9.75
                Else
                    ofs = originalSizes(targetIndex).fontSizes(subIndex)
                End If
            Else
                ofs = originalSizes(targetIndex).subControls(subIndex).fontSize
            End If
        End If

        If currentZoomSize < 0.81 Then
            fSize = ofs * 0.85F '12 = > 10
        ElseIf currentZoomSize < 1.1 Then
            If ofs < 10 Then
                fSize = 9.75
            ElseIf ofs < 12.1 Then
                fSize = 12
            ElseIf ofs < 14.3 Then
                fSize = 14.25
            ElseIf ofs < 16 Then
                fSize = 15.75
            Else
                ' Base sizes of 16 or more fall to 11.25 in this band, so large recorded fonts
                ' come out smaller than mid-sized ones.
                fSize = 11.25
            End If
        ElseIf currentZoomSize < 1.21 Then
            If ofs < 10 Then
                fSize = 12
            ElseIf ofs < 16 Then
                fSize = 14.25
            ElseIf ofs < 18.1 Then
                fSize = 15.75
            Else
                fSize = 11.25
            End If

        Else
            If ofs < 10 Then
                fSize = 14.25
            ElseIf ofs < 12.1 Then
                fSize = 15.75
            ElseIf ofs < 15 Then
                fSize = 15.75
            ElseIf ofs < 18.1 Then
                fSize = 18
            Else
                fSize = 12
            End If
        End If

        Return New Font(fontName, fSize, style)

err_:
        MsgBox("ClassResize:GetChangeFont::" & Err.Description)
    End Function


    ''' <summary>
    ''' Rescales a current pixel value from the previous zoom to the current one. At 120 pixels, a
    ''' previous zoom of 1.2 and a current zoom of 1.0, the result is 100. Int truncates, so 99.6
    ''' gives 99.
    ''' </summary>
    Private Function getScaled(x As Integer) As Integer
        Dim scaledX As Single
        scaledX = x / previousZoomSize
        scaledX *= currentZoomSize
        getScaled = Int(scaledX)

    End Function


    ''' <summary>
    ''' Appends the children of c to the entry's flat subControls array, then recurses into each
    ''' child that has children. An upper bound of 0 is treated as empty, so slot 0 is overwritten.
    ''' Three children give slots 0 to 2; a later container with two children gets slots 3 and 4.
    ''' All sibling slots are reserved before recursing, so grandchildren land after them.
    ''' </summary>
    Private Sub recurseControls(ByRef c As Control, targetIndex As Integer)

        On Error GoTo err_


        Dim i As Integer, j As Integer
        Dim startingIndex As Integer

        j = UBound(originalSizes(targetIndex).subControls)

        Dim size As Integer = c.Controls.Count
        If j = 0 Then
            startingIndex = 0
            ReDim Preserve originalSizes(targetIndex).subControls(j + size - 1)
        Else
            ReDim Preserve originalSizes(targetIndex).subControls(j + size)
            startingIndex = j + 1
        End If
        For i = 0 To c.Controls.Count - 1

            originalSizes(targetIndex).subControls(startingIndex + i).width = c.Controls(i).Width
            originalSizes(targetIndex).subControls(startingIndex + i).height = c.Controls(i).Height
            originalSizes(targetIndex).subControls(startingIndex + i).top = c.Controls(i).Top
            originalSizes(targetIndex).subControls(startingIndex + i).left = c.Controls(i).Left
            originalSizes(targetIndex).subControls(startingIndex + i).subControlName = c.Controls(i).Name
            originalSizes(targetIndex).subControls(startingIndex + i).fontSize = c.Controls(i).Font.Size
            If c.Controls(i).Controls.Count > 0 Then
                recurseControls(c.Controls(i), targetIndex)
            End If

        Next
        Exit Sub

err_:
        MsgBox("ClassResize:recurseControls::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Sets originalSizesLoaded, stores the given form as entry 0 (without a formName), and then
    ''' creates, measures and disposes one instance of each type whose direct base type is Form.
    ''' Each of those forms' constructors runs during recording.
    ''' </summary>
    Public Sub recordOriginalSizes(ByRef tF As Form)
        'stores original sizes of tF form and all tF.Controls for later resizing
        'tF--Form to be resized
        Dim tempForm As Form
        originalSizesLoaded = True
        ReDim originalSizes(0)
        originalSizes(0).width = tF.Width
        originalSizes(0).height = tF.Height
        originalSizes(0).left = tF.Left
        originalSizes(0).top = tF.Top
        originalSizes(0).fontSize = tF.Font.Size
        ReDim originalSizes(0).widths(tF.Controls.Count - 1)
        ReDim originalSizes(0).heights(tF.Controls.Count - 1)
        ReDim originalSizes(0).lefts(tF.Controls.Count - 1)
        ReDim originalSizes(0).tops(tF.Controls.Count - 1)
        ReDim originalSizes(0).subControls(0)

        Dim i As Integer, j As Integer
        For i = 0 To tF.Controls.Count - 1
            originalSizes(0).widths(i) = tF.Controls(i).Width
            originalSizes(0).heights(i) = tF.Controls(i).Height
            originalSizes(0).lefts(i) = tF.Controls(i).Left
            originalSizes(0).tops(i) = tF.Controls(i).Top

            ' Only containers with more than one child are recorded; the lone child of a one-child
            ' container gets no entry, so resizing scales it through getScaled.
            If tF.Controls(i).Controls.Count > 1 Then
                recurseControls(tF.Controls(i), 0)
            End If

        Next

        'record other forms
        j = 0
        Dim t As Type
        Dim types() As Type = tF.GetType().Assembly.GetTypes()

        For Each t In types
            If Not t Is Nothing And t.Name <> "IFilter" And t.Name <> "IClassFactory" Then
                Try

                    ' Only types deriving directly from Form qualify. A type with no BaseType,
                    ' such as an interface, throws here and lands in the Catch.
                    If t.BaseType.ToString = "System.Windows.Forms.Form" Then
                        'add form type to list
                        tempForm = CType(Activator.CreateInstance(t), Form)
                        ' A form with an empty Name takes its type name, and the name is shown in
                        ' a message box.
                        If Len(tempForm.Name) = 0 Then
                            tempForm.Name = t.Name
                            MsgBox(tempForm.Name)
                        End If
                        ' The form named topForm is skipped here; resizeForm sizes it from entry
                        ' 0.
                        If Not UCase(tempForm.Name) = UCase("topForm") Then

                            'store form's properties
                            j += 1
                            ' Each stored form adds one entry, so j is also that entry's index;
                            ' left and top are not recorded for these forms.
                            ReDim Preserve originalSizes(j)

                            originalSizes(j).formName = tempForm.Name
                            originalSizes(j).height = tempForm.Height
                            originalSizes(j).width = tempForm.Width
                            originalSizes(j).fontSize = tempForm.Font.Size
                            ReDim originalSizes(j).widths(tempForm.Controls.Count - 1)
                            ReDim originalSizes(j).heights(tempForm.Controls.Count - 1)
                            ReDim originalSizes(j).lefts(tempForm.Controls.Count - 1)
                            ReDim originalSizes(j).tops(tempForm.Controls.Count - 1)
                            ReDim originalSizes(j).subControls(0)

                            'initialize some form objects here to test changes in zoom parms
                            Dim k As Integer
                            ReDim originalSizes(j).fontSizes(tempForm.Controls.Count - 1)
                            For k = 0 To tempForm.Controls.Count - 1
                                originalSizes(j).widths(k) = tempForm.Controls(k).Width
                                originalSizes(j).heights(k) = tempForm.Controls(k).Height

                                originalSizes(j).tops(k) = tempForm.Controls(k).Top
                                originalSizes(j).lefts(k) = tempForm.Controls(k).Left
                                originalSizes(j).fontSizes(k) = tempForm.Controls(k).Font.Size
                                If tempForm.Controls(k).Controls.Count > 1 Then
                                    recurseControls(tempForm.Controls(k), j)
                                End If

                            Next
                            tempForm.Dispose()
                            tempForm = Nothing
                        End If 'end of check to skip topForm


                    End If

                Catch
                    ' Any failure for a type shows its name and the last stored index, then moves
                    ' on to the next type.
                    MsgBox(t.Name & " " & j)
                End Try
            End If
        Next

    End Sub

End Class
