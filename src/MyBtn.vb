''' <summary>
''' A flat button that draws itself: enter and leave events set a hover flag and repaint, and
''' painting draws a light gray face, a border that is black under the pointer and gray otherwise,
''' and bold caption text centred on the face, gray when disabled.
''' </summary>
Public Class MyBtn
    Inherits System.Windows.Forms.Button

    Private IsMouseOver As Boolean
    Private pScrollDir As ScrollDirConstants

    Public Property ScrollDir() As ScrollDirConstants
        Get
            ScrollDir = pScrollDir
        End Get
        Set(ByVal value As ScrollDirConstants)
            pScrollDir = value
        End Set
    End Property

    Private Sub MyBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        IsMouseOver = True
        Me.Refresh()
    End Sub

    Private Sub MyBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        IsMouseOver = False
        Me.Refresh()
    End Sub

    Private Sub MyBtn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim g As Graphics
        Dim objRect As Rectangle
        Dim fnt As Font
        Dim pt As PointF
        Dim sz As SizeF

        g = e.Graphics
        g.Clear(Color.LightGray)
        objRect = Me.ClientRectangle
        ' DrawRectangle draws one pixel wider and taller than the size it is given, so shrinking
        ' keeps the right and bottom edges visible.
        objRect.Width -= 1
        objRect.Height -= 1

        If IsMouseOver Then
            g.DrawRectangle(Pens.Black, objRect)
        Else
            g.DrawRectangle(Pens.Gray, objRect)
        End If

        fnt = New Font(Me.Parent.Font, FontStyle.Bold)

        sz = g.MeasureString(Me.Text, fnt)
        ' For example, a rectangle width of 74 and a text width of 34 give x = 20.
        pt = New PointF((objRect.Width - sz.Width) / 2, (objRect.Height - sz.Height) / 2)
        g.DrawString(Me.Text, fnt, IIf(Me.Enabled, Brushes.Black, Brushes.Gray), pt)
        ' Each paint creates a new font, so it is released here.
        fnt.Dispose()

    End Sub

    Private Sub MyBtn_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        Me.Refresh()
    End Sub

End Class

Public Enum ScrollDirConstants
    sdLeft = 0
    sdRight = 1
End Enum
