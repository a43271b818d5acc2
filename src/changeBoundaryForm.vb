''' <summary>
''' Dialog for widening the plot range held in psv: loading shows the current bounds rounded to six
''' places, and Plot accepts only numeric, no-narrower bounds, then sets psv.replot so the caller
''' knows whether to redraw.
''' </summary>
Public Class changeBoundaryForm

    Private Sub changeBoundaryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' Rounding is written back into psv, so the later checks compare against the rounded
        ' values; for example, 1.23456789 becomes 1.234568.
        psv.upperBound = Math.Round(psv.upperBound, 6, MidpointRounding.AwayFromZero)
        psv.lowerBound = Math.Round(psv.lowerBound, 6, MidpointRounding.AwayFromZero)
        upperBoundText.Text = psv.upperBound
        lowerBoundText.Text = psv.lowerBound

    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' Leaving without plotting clears replot, so the caller skips redrawing.
        psv.replot = False
        Me.Close()
    End Sub

    Private Sub plotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotButton.Click
        upperBoundText.Text = Trim(upperBoundText.Text)
        lowerBoundText.Text = Trim(lowerBoundText.Text)
        If Not IsNumeric(upperBoundText.Text) Or Not IsNumeric(lowerBoundText.Text) Then
            MsgBox("Non numeric Input detected.")
            Exit Sub
        End If
        ' Bounds can only widen: with an upper bound of 5, a new upper of 4 is rejected, while 5
        ' or 6 is accepted.
        If CDbl(upperBoundText.Text) < psv.upperBound Then
            MsgBox("New UpperBound cannot be lower than existing one   .")
            Exit Sub
        End If
        If CDbl(lowerBoundText.Text) > psv.lowerBound Then
            MsgBox("New LowerBound cannot be Higher than existing one   .")
            Exit Sub
        End If
        psv.upperBound = CDbl(upperBoundText.Text)
        psv.lowerBound = CDbl(lowerBoundText.Text)
        psv.replot = True
        Me.Close()
    End Sub
End Class
