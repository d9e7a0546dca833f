''' <summary>
''' Shows a form with one MyBtn per scroll direction, each click copying its direction into the
''' title, plus a disabled button.
''' </summary>
Public Class Example
    Inherits Form

    Shared Sub Main()
        Application.Run(New Example)
    End Sub

    Sub New()
        For Each mark In {ScrollDirConstants.sdLeft, ScrollDirConstants.sdRight}
            ' Controls.Count is read before each Add, giving 0 then 1, so the buttons sit at x=0
            ' and x=90.
            Dim btn As New MyBtn With {.Text = mark.ToString(), .ScrollDir = mark, .Left = Controls.Count * 90}
            AddHandler btn.Click, Sub(sender, e) Text = CType(sender, MyBtn).ScrollDir.ToString()
            Controls.Add(btn)
        Next
        Controls.Add(New MyBtn With {.Text = "Disabled", .Enabled = False, .Left = 180})
    End Sub

End Class
