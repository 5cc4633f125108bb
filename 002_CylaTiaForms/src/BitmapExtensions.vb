' Guesses a bitmap's background colour from whether one edge is solid: the bottom row is tried
' first, then the rightmost column, and Color.Transparent is returned if neither is.
Imports System.Drawing
Imports System.Runtime.CompilerServices

Public Module BitmapExtensions

    <Extension()> _
    Public Function GetBackgroundColour(ByVal BitmapImage As Bitmap) As Color

        ' Transparent also marks "no colour seen yet", so the first pixel read is adopted.
        Dim BackGroundColour As Color = Color.Transparent
        Dim ActualPixelColor As Color
        Dim IsConsistentBitmap = True
        Dim WidthCounter As Integer
        Dim HeightCounter As Integer

        For WidthCounter = 0 To BitmapImage.Width - 1
            ActualPixelColor = BitmapImage.GetPixel(WidthCounter, BitmapImage.Height - 1)
            If BackGroundColour <> Color.Transparent And ActualPixelColor <> BackGroundColour Then
                IsConsistentBitmap = False
                Exit For
            Else
                BackGroundColour = ActualPixelColor
            End If
        Next

        ' The right column is scanned only when the bottom row mixed colours, with the marker
        ' reset.
        If Not IsConsistentBitmap Then

            BackGroundColour = Color.Transparent
            IsConsistentBitmap = True

            For HeightCounter = 0 To BitmapImage.Height - 1
                ActualPixelColor = BitmapImage.GetPixel(BitmapImage.Width - 1, HeightCounter)
                If BackGroundColour <> Color.Transparent And ActualPixelColor <> BackGroundColour Then
                    IsConsistentBitmap = False
                    Exit For
                Else
                    BackGroundColour = ActualPixelColor
                End If
            Next

        End If

        ' For example, a row of white, white, black with an all-blue column gives blue.
        If Not IsConsistentBitmap Then
            BackGroundColour = Color.Transparent
        End If

        Return BackGroundColour

    End Function

End Module
