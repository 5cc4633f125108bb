''' <summary>
''' Checks the background colour an image reports, and that embedded images and icons load by name,
''' with Nothing for a name that is absent.
''' </summary>
Public Class ImageTests

    <Fact>
    Public Sub BackgroundColourIsTheBottomRowElseTheRightColumnElseTransparent()
        Dim Image As Bitmap = WizardTests.Filled(10, 10, Color.Red)
        Assert.Equal(Color.Red.ToArgb, Image.GetBackgroundColour.ToArgb)

        ' A blue pixel at the bottom left spoils the bottom row, so the still-red right column
        ' decides. A second blue pixel at the top right spoils that column too, leaving
        ' Transparent.
        Image.SetPixel(0, 9, Color.Blue)
        Assert.Equal(Color.Red.ToArgb, Image.GetBackgroundColour.ToArgb)

        Image.SetPixel(9, 0, Color.Blue)
        Assert.Equal(Color.Transparent, Image.GetBackgroundColour)
    End Sub

    <Fact>
    Public Sub IconsLoadEmbeddedImagesAndNothingWhenAbsent()
        Dim Assembly As Reflection.Assembly = GetType(ImageTests).Assembly

        Dim Image As Image = Icons.LoadImage(Assembly, "splash.png", "CylaTia.Forms.Tests")
        Assert.Equal(New Size(100, 300), Image.Size)

        Assert.Null(Icons.LoadImage(Assembly, "absent.png", "CylaTia.Forms.Tests"))
        Assert.Null(Icons.LoadIcon(Assembly, "absent.ico", "CylaTia.Forms.Tests"))
    End Sub

End Class
