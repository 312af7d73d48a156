Imports exControlsLib

Public Class Text3DTests

    ''' <summary>
    ''' Counts only pixels whose ARGB value exactly equals the colour, so blended edge pixels of a
    ''' different shade are not counted.
    ''' </summary>
    Private Shared Function CountColour(bmp As Bitmap, colour As Color) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                If bmp.GetPixel(x, y).ToArgb() = colour.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub Text3D_DrawsItsTextOnAForm()
        Using frm As New Form()
            Dim t As New Text3D()
            t.Size = New Size(200, 60)
            t.ForeColor = Color.Red
            t.BackColor = Color.White
            t.Font = New Font(FontFamily.GenericSansSerif, 24, FontStyle.Bold)
            t.Text = ""
            frm.Controls.Add(t)
            frm.Show()

            ' The bitmap matches the control's size, so the whole control is captured.
            Dim bmp As New Bitmap(t.Width, t.Height)
            t.DrawToBitmap(bmp, New Rectangle(0, 0, t.Width, t.Height))
            ' With empty text, no pixel may be pure red.
            Assert.Equal(0, CountColour(bmp, Color.Red))

            t.Text = "Beratung"
            ' The same bitmap is drawn over again with the new text.
            t.DrawToBitmap(bmp, New Rectangle(0, 0, t.Width, t.Height))
            ' More than 50 exact red pixels shows that solid text was drawn, not just a few stray
            ' pixels.
            Assert.True(CountColour(bmp, Color.Red) > 50)
        End Using
    End Sub

End Class
