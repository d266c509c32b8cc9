' Decides whether the main form may close, and builds rounded-corner outlines for drawing. The
' closing handler reads two pieces of form state: whether btn_cat_1 is enabled, and whether
' Panel1_Login_New sits at (loginNewX, loginNewY). From them it ends the process, shows the
' numpad, or refuses to close. DrawCurv walks a rectangle clockwise from the top-left, adding an
' arc at each corner with a positive radius and straight edges between, and returns a closed
' GraphicsPath.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Management
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There are three outcomes. If the button is enabled and the login panel is at its home
    ''' position, the application ends. If the button is enabled but the panel has moved, the numpad
    ''' is shown and the close is cancelled. If the button is disabled, the transaction message is
    ''' shown and the close is cancelled.
    ''' </summary>
    Private Sub frmMaintainClients_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' If alwaysThread is Nothing or cannot be aborted, the exception is swallowed and
            ' closing continues.
            ' The thread is stopped only when the close will go ahead from the login screen.
            If btn_cat_1.Enabled = True AndAlso Panel1_Login_New.Location = New Point(loginNewX, loginNewY) Then alwaysThread.Abort()
        Catch ex As Exception

        End Try

        If btn_cat_1.Enabled = True Then
            ' If the check or showNumpad throws, the exception is swallowed before e.Cancel is
            ' set, so this branch does not cancel the close.
            Try
                ' End stops the whole application at once, not just this form.
                If Panel1_Login_New.Location = New Point(loginNewX, loginNewY) Then
                    End
                Else
                    showNumpad()
                    e.Cancel = True
                End If
            Catch ex As Exception

            End Try
        Else
            ' Every close attempt made while btn_cat_1 is disabled is cancelled here.
            frmInformation.lblInformation.Text = "You are in the middle of an Eftpos Transaction." & vbCrLf & "To cancel, click 'Exit Trans.'"
            hideThenShow(1)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Corners go top-left, top-right, bottom-right, bottom-left. Each corner's two points mark
    ''' where its edges meet it; with a radius of zero or less, both collapse onto the rectangle's
    ''' corner. Example: Rectangle(0,0,100,50) with every radius 10 gives arc to (10,0), line to
    ''' (90,0), arc to (100,10), line to (100,40), arc to (90,50), line to (10,50), arc to (0,40),
    ''' line to (0,10).
    ''' </summary>
    Private Function DrawCurv(ByVal displayRectangle As Rectangle, ByVal cornerRadius As CornerRadius) As GraphicsPath
        Dim path As New GraphicsPath()
        Try
            path.StartFigure()
            ' Holds 0, so every offset from Right and Bottom that uses it leaves coordinates
            ' unchanged.
            Dim gapBetweenLines As Integer = 0

            Dim PtTopLeft1, PtTopLeft2, PtTopRight3, PtTopRight4, PtBottomRight5, PtBottomRight6, PtBottomLeft7, PtBottomLeft8 As PointF

            ' Each corner branch with a positive radius reassigns this before use, so one corner's
            ' radius never carries into the next.
            Dim curveSize As Integer
            If cornerRadius.TopLeft > 0 Then
                curveSize = cornerRadius.TopLeft

                ' The bounding square is twice the radius wide; starting at 180 degrees and
                ' sweeping 90 traces from the left edge up to the top edge.
                path.AddArc(displayRectangle.Left, displayRectangle.Top, curveSize * 2, curveSize * 2, 180, 90)

                PtTopLeft1.X = CSng(displayRectangle.Left)
                PtTopLeft1.Y = CSng(displayRectangle.Top + curveSize)

                PtTopLeft2.X = CSng(displayRectangle.Left + curveSize)
                PtTopLeft2.Y = CSng(displayRectangle.Top)
            Else
                PtTopLeft1.X = CSng(displayRectangle.Left)
                PtTopLeft1.Y = CSng(displayRectangle.Top)

                PtTopLeft2.X = CSng(displayRectangle.Left)
                PtTopLeft2.Y = CSng(displayRectangle.Top)
            End If

            If cornerRadius.TopRight > 0 Then
                curveSize = cornerRadius.TopRight

                ' The top edge stops here because the next arc's box starts at Right minus twice
                ' the radius.
                PtTopRight3.X = CSng(displayRectangle.Right - (curveSize + gapBetweenLines))
                PtTopRight3.Y = CSng(displayRectangle.Top)

                PtTopRight4.X = displayRectangle.Right - gapBetweenLines
                PtTopRight4.Y = CSng(displayRectangle.Top + curveSize)

                path.AddLine(PtTopLeft2, PtTopRight3)
                path.AddArc(displayRectangle.Right - gapBetweenLines - curveSize * 2, displayRectangle.Top, curveSize * 2, curveSize * 2, 270, 90)
            Else
                PtTopRight3.X = CSng(displayRectangle.Right - gapBetweenLines)
                PtTopRight3.Y = CSng(displayRectangle.Top)

                PtTopRight4.X = CSng(displayRectangle.Right - gapBetweenLines)
                PtTopRight4.Y = CSng(displayRectangle.Top)

                path.AddLine(PtTopLeft2, PtTopRight3)
            End If

            If cornerRadius.BottomRight > 0 Then
                curveSize = cornerRadius.BottomRight

                PtBottomRight5.X = CSng(displayRectangle.Right - gapBetweenLines)
                PtBottomRight5.Y = CSng(displayRectangle.Bottom - gapBetweenLines - cornerRadius.BottomRight)

                PtBottomRight6.X = CSng(displayRectangle.Right - (gapBetweenLines + curveSize))
                PtBottomRight6.Y = CSng(displayRectangle.Bottom - gapBetweenLines)

                ' Each AddLine starts where the previous arc ended, keeping the figure continuous.
                path.AddLine(PtTopRight4, PtBottomRight5)


                path.AddArc(displayRectangle.Right - gapBetweenLines - curveSize * 2, displayRectangle.Bottom - gapBetweenLines - curveSize * 2, curveSize * 2, curveSize * 2, 0, 90)
            Else
                PtBottomRight5.Y = CSng(displayRectangle.Bottom - gapBetweenLines)
                PtBottomRight5.X = CSng(displayRectangle.Right - gapBetweenLines)
                PtBottomRight6.Y = CSng(displayRectangle.Bottom - gapBetweenLines)
                PtBottomRight6.X = CSng(displayRectangle.Right - gapBetweenLines)
                path.AddLine(PtTopRight4, PtBottomRight5)
            End If

            If cornerRadius.BottomLeft > 0 Then
                curveSize = cornerRadius.BottomLeft
                PtBottomLeft7.X = CSng(displayRectangle.Left + cornerRadius.BottomLeft)
                PtBottomLeft7.Y = CSng(displayRectangle.Bottom - gapBetweenLines)
                PtBottomLeft8.X = displayRectangle.Left
                PtBottomLeft8.Y = CSng(displayRectangle.Bottom - gapBetweenLines - cornerRadius.BottomLeft)

                path.AddLine(PtBottomRight6, PtBottomLeft7)
                ' The arc starts at 90 degrees (bottom) and sweeps to 180 (left), ending at
                ' PtBottomLeft8.
                path.AddArc(displayRectangle.Left, displayRectangle.Bottom - gapBetweenLines - cornerRadius.BottomLeft * 2, cornerRadius.BottomLeft * 2, cornerRadius.BottomLeft * 2, 90, 90)
            Else
                PtBottomLeft7.Y = CSng(displayRectangle.Bottom - gapBetweenLines)
                PtBottomLeft7.X = displayRectangle.Left
                PtBottomLeft8.Y = CSng(displayRectangle.Bottom - gapBetweenLines)
                PtBottomLeft8.X = displayRectangle.Left
                path.AddLine(PtBottomRight6, PtBottomLeft7)
            End If


            path.AddLine(PtBottomLeft8, PtTopLeft1)
            ' Adds the final segment back to the figure's start, so the outline is closed even
            ' when the top-left has no arc.
            path.CloseAllFigures()

            Return path
        Catch ex As Exception
            ' Throw keeps the original stack trace, and no partly built path is returned.
            Throw
        End Try
    End Function

End Class
