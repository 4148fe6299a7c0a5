Public Class ResultsGraphTests
    ''' <summary>Draws the graph that the flags pick, as the Results tab or a report panel does.</summary>
    Private Function Drawn(ByVal graph As Integer, ByVal stage As Integer, ByVal p As String) As Bitmap
        For i = 0 To 5
            Main.Ref(i).swt = (i = graph Or i = stage)
        Next
        Dim bmp As New Bitmap(828, 445)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ResultsGraph.formgraphresults(g, 0, 0, bmp.Width, bmp.Height, p)
        End Using
        Return bmp
    End Function

    <Fact>
    Sub EachGraphIsDrawnForBothStages()
        Dim f = Started()
        f.reo_update()
        Composite.Strength()
        For Each stage In {3, 4}
            For Each graph In {0, 1, 2}
                Assert.True(Pixels(Drawn(graph, stage, "P"), Color.Blue) > 100, "graph " & graph & " stage " & stage)
            Next
        Next
        ' Fire design: the fire load and, on this external span, both capacity lines.
        Dim fire = Drawn(5, 4, "P")
        Assert.True(Pixels(fire, Color.Blue) > 100)
        Assert.True(Pixels(fire, Color.Red) > 100)
        Assert.True(Pixels(fire, Color.Green) > 100)
    End Sub

    <Fact>
    Sub ClickingASelectorSwitchesTheGraph()
        Dim f = Started()
        Drawn(0, 3, "S")
        Dim click = Sub(r As Integer)
                        Raise(f.Picture_Results, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, CInt(Main.Ref(r).x + Main.Ref(r).width / 2), CInt(Main.Ref(r).y + Main.Ref(r).height / 2), 0))
                    End Sub
        click(2)
        Assert.True(Main.Ref(2).swt)
        Assert.False(Main.Ref(0).swt)
        ' Fire design is a composite-stage graph: with the formwork stage on, the click falls
        ' back to deflections.
        click(5)
        Assert.False(Main.Ref(5).swt)
        Assert.True(Main.Ref(2).swt)
        click(4)
        Assert.True(Main.Ref(4).swt)
        Assert.False(Main.Ref(3).swt)
        click(5)
        Assert.True(Main.Ref(5).swt)
        Assert.False(Main.Ref(2).swt)
        ' Back to the formwork stage: fire design gives way to design actions.
        click(3)
        Assert.True(Main.Ref(3).swt)
        Assert.False(Main.Ref(5).swt)
        Assert.True(Main.Ref(0).swt)
    End Sub

    <Fact>
    Sub TheCursorIsAHandOverASelector()
        Dim f = Started()
        Drawn(0, 3, "S")
        Raise(f.Picture_Results, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(Main.Ref(1).x + 2), CInt(Main.Ref(1).y + 2), 0))
        Assert.Equal(Cursors.Hand, Cursor.Current)
        Raise(f.Picture_Results, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 400, 300, 0))
        Assert.Equal(Cursors.Default, Cursor.Current)
    End Sub
End Class
