Public Class ScrollGridTests

    <Fact>
    Public Sub TheScaleGrowsForALargeValueAndShrinksOnceItHasScrolledAway()
        Dim Grid As New ScrollGrid With {.MaxPoints = 4, .MaxValue = 100}

        Grid.AddValue(200)
        Assert.Equal("250", Grid.GraphMaxValue.Text)

        ' The large value stays on the graph for MaxPoints more values, and the scale with it.
        For Value As Integer = 1 To 5
            Grid.AddValue(10)
            Assert.Equal("250", Grid.GraphMaxValue.Text)
        Next

        ' Once it is gone the scale shrinks, but never below MaxValue.
        Grid.AddValue(10)
        Assert.Equal("100", Grid.GraphMaxValue.Text)

        ' A large value in the buffer's first slot keeps the scale too.
        Grid = New ScrollGrid With {.MaxPoints = 4, .MaxValue = 10}
        For Each Value As Integer In {5, 100, 5}
            Grid.AddValue(Value)
        Next
        Assert.Equal("125", Grid.GraphMaxValue.Text)

        ' Disposed, it no longer redraws.
        Dim Redraw As Timer = DirectCast(GetType(ScrollGrid).GetField("RedrawTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Grid), Timer)
        Grid.Dispose()
        Assert.False(Redraw.Enabled)
    End Sub

End Class
