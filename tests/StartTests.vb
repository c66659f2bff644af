Public Class StartTests

    ''' <summary>
    ''' The window as the program shows it: Load fills the Directory box with My Documents, and
    ''' Paint draws the planets in yellow and ring and sun in black right of the input panel.
    ''' </summary>
    <Fact>
    Public Sub MainWindowLoadsAndPaintsItsGears()
        Using window As New WindowsApplication1.MainWindow()
            window.Show()
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), window.TextBoxDirectory.Text)

            Dim picture As New Bitmap(window.ClientSize.Width, window.ClientSize.Height)
            window.DrawToBitmap(picture, New Rectangle(Point.Empty, window.ClientSize))
            Dim yellow, black As Integer
            For x As Integer = window.GroupBox3.Right To picture.Width - 1 Step 2
                For y As Integer = 0 To picture.Height - 1 Step 2
                    Dim pixel As Color = picture.GetPixel(x, y)
                    If pixel.ToArgb() = Color.Yellow.ToArgb() Then yellow += 1
                    If pixel.ToArgb() = Color.Black.ToArgb() Then black += 1
                Next
            Next
            Assert.True(yellow > 100, "planets drawn")
            Assert.True(black > 100, "ring and sun drawn")
        End Using
    End Sub

End Class
