' Shows report tabs in a form placed beside the selection form and lets the user close a tab by
' clicking a zone at its right edge. The load handler measures the zone width once. The mouse
' handlers apply that width only to the selected tab, and only if its caption ends with three
' spaces and "x". Moving into the zone draws a red marker, and releasing the mouse there removes
' the tab.
Imports System.Drawing.Printing

Public Class frmReport
    ''' <summary>
    ''' Set at load to the measured size of " x" in the tab font; its width is the clickable close
    ''' zone at the right of a tab.
    ''' </summary>
    Private TabTarget As New SizeF

    Private Sub frmReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Point As Point

        With VC1xxCDB.frmSelection
            Point = .Location
            ' Places the report 10 pixels to the right of the selection form's right edge.
            Point.X += (.Width + 10)
        End With
        Me.Location = Point
        Using g As Graphics = Me.CreateGraphics()
            TabTarget = g.MeasureString(" x", tcReport.Font)
        End Using
    End Sub

    Private Sub tcReport_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tcReport.MouseMove
        With tcReport
            If .SelectedTab IsNot Nothing AndAlso .SelectedTab.Text.EndsWith("   x") Then
                Dim TabRectangle As Rectangle = .GetTabRect(.SelectedIndex)
                If TabRectangle.Contains(e.Location) Then
                    If e.Location.X > TabRectangle.Right - TabTarget.Width Then
                        Dim g As Graphics = tcReport.CreateGraphics
                        ' Drawn straight onto the control rather than in a paint handler, so the
                        ' next repaint of the tab control erases the marker.
                        g.DrawRectangle(Pens.Red, New Rectangle(TabRectangle.Right - 15, 5, 11, 11))
                        g.Dispose()
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub tcReport_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tcReport.MouseUp
        With tcReport
            If .SelectedTab IsNot Nothing AndAlso .SelectedTab.Text.EndsWith("   x") Then
                Dim TabRectangle As Rectangle = .GetTabRect(.SelectedIndex)
                If TabRectangle.Contains(e.Location) Then
                    ' Only a release inside the close zone of the selected tab removes it; the
                    ' marker is not required to have been drawn first.
                    If e.Location.X > TabRectangle.Right - TabTarget.Width Then
                        .TabPages.RemoveAt(.SelectedIndex)
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub frmReport_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
        ' Forces a garbage collection after the form disposes itself on close.
        System.GC.Collect()
    End Sub
End Class
