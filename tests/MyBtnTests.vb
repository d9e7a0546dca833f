''' <summary>
''' Checks MyBtn rendering by drawing it into a bitmap and sampling pixels: gray border, light gray
''' face, black caption only while enabled, and a border that turns black on hover.
''' </summary>
Public Class MyBtnTests

    Private Shared Function Draw(btn As MyBtn) As Bitmap
        Call New Form().Controls.Add(btn)
        Dim bmp As New Bitmap(btn.Width, btn.Height)
        btn.DrawToBitmap(bmp, btn.ClientRectangle)
        Return bmp
    End Function

    Private Shared Function HasBlack(bmp As Bitmap) As Boolean
        ' Skipping the outer one-pixel ring keeps a black hover border from being counted as
        ' caption text.
        For x = 1 To bmp.Width - 2
            For y = 1 To bmp.Height - 2
                If bmp.GetPixel(x, y).ToArgb() = Color.Black.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Sub Raise(btn As MyBtn, name As String)
        ' Calls Control's protected event-raising method by name through reflection, standing in
        ' for real mouse input.
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PaintsFaceBorderAndCaption()
        Dim btn As New MyBtn With {.Text = "Left"}
        Dim bmp = Draw(btn)
        Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(btn.Width - 1, 1).ToArgb())
        Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(1, btn.Height - 1).ToArgb())
        Assert.Equal(Color.LightGray.ToArgb(), bmp.GetPixel(2, 2).ToArgb())
        Assert.True(HasBlack(bmp))
        btn.Enabled = False
        Assert.False(HasBlack(Draw(btn)))
    End Sub

    <Fact>
    Public Sub HoverTurnsBorderBlack()
        Dim btn As New MyBtn
        Raise(btn, "OnMouseEnter")
        Assert.Equal(Color.Black.ToArgb(), Draw(btn).GetPixel(0, 0).ToArgb())
        Raise(btn, "OnMouseLeave")
        Assert.Equal(Color.Gray.ToArgb(), Draw(btn).GetPixel(0, 0).ToArgb())
    End Sub

End Class
