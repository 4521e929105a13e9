''' <summary>
''' Checks the shape and fill of frmTheForm once it is shown and has painted. The window region must
''' leave out the corner point (1, 1) but take in the centre, so the window is not a rectangle.
''' Pixels are then sampled from a screen copy of the client area at the quarter and three-quarter
''' points. Azure's green is 255 and HotPink's is 105, so green alone tells the two ends of the
''' gradient apart.
''' </summary>
Public Class GdiDesignsTests

    <Fact>
    Public Sub TheWindowIsAnEllipsePaintedWithTheGradient()
        Using frmDesign As New slnGDIDesigns.frmTheForm
            frmDesign.Show()
            Application.DoEvents()
            Assert.False(frmDesign.Region.IsVisible(1, 1))
            Assert.True(frmDesign.Region.IsVisible(frmDesign.Width \ 2, frmDesign.Height \ 2))
            ' What the screen shows of the client area.
            Using bmpScreen As New Bitmap(frmDesign.ClientSize.Width, frmDesign.ClientSize.Height)
                Using g = Graphics.FromImage(bmpScreen)
                    g.CopyFromScreen(frmDesign.PointToScreen(Point.Empty), Point.Empty, bmpScreen.Size)
                End Using
                Dim clrTopRight = bmpScreen.GetPixel(bmpScreen.Width * 3 \ 4, bmpScreen.Height \ 4)
                Dim clrBottomLeft = bmpScreen.GetPixel(bmpScreen.Width \ 4, bmpScreen.Height * 3 \ 4)
                ' Azure (240, 255, 255) towards the top right, HotPink (255, 105, 180) towards the bottom left.
                Assert.True(clrTopRight.G > 200 AndAlso clrBottomLeft.G < 160, clrTopRight.ToString & clrBottomLeft.ToString)
            End Using
        End Using
    End Sub

End Class
