''' <summary>The Formwork Stage and Composite tabs, the printed reports and the project files.</summary>
Public Class ResultPageTests
    Private Function Page(ByVal draw As Action(Of Graphics)) As Bitmap
        Dim bmp As New Bitmap(806, 372)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            draw(g)
        End Using
        Return bmp
    End Function

    <Fact>
    Sub FormworkPageChecksCapacityAgainstActions()
        Dim f = Started()
        Dim ok = Page(Sub(g) formworkcalcs.formresults(g, 0, 5, "S"))
        Near(7000.0 ^ 2 / 8 * Main.slab.wup, Main.slab.Ms_cu)
        Assert.True(Main.slab.Ms_cu < Main.prob.M_u)
        Assert.True(Pixels(ok, Color.Green) > 0)
        Assert.Equal(0, Pixels(ok, Color.Red))
        TypeAndLeave(f.Txt_Span, "8000")
        Dim insufficient = Page(Sub(g) formworkcalcs.formresults(g, 0, 5, "S"))
        Assert.True(Main.slab.Ms_cu > Main.prob.M_u)
        Assert.True(Pixels(insufficient, Color.Red) > 0)
    End Sub

    <Fact>
    Sub CompositePageShowsStrengthAndStiffness()
        Dim f = Started()
        ShowTab(f, 2)
        ' The deck plate is the tension steel: four plates a metre at the plate's centroid.
        Near(4 * Main.prob.t_bp.A, Main.reinf(0).A)
        Near(220 - Main.prob.t_bp.y_c, Main.reinf(0).y_r)
        ' Its construction stress is lost before the composite stage.
        Assert.True(Main.slab.M_uo > 0 And Main.slab.M_uo < Main.slab.M_u)
        ' The stress block lies in the topping over the deck.
        Assert.InRange(Main.slab.ku * 220, 1, 220 - Main.prob.d)
        ' The concrete's shear is worked on the depth down to the deck, so a deeper slab takes more.
        Dim shear = Main.slab.V_uc
        TypeAndLeave(f.Txt_slab_d, "260")
        ShowTab(f, 2)
        Assert.True(Main.slab.V_uc > shear, Main.slab.V_uc & " against " & shear)
        Dim drawn = Page(Sub(g) Graphics_sub.Compresults(g, 0, 5, "S", 1000))
        Assert.True(Main.slab.alp_cc > 0)
        Assert.True(Pixels(drawn, Color.Green) > 0)
        ' Lost formwork: the deck carries no tension, and nothing else is left to.
        f.Chk_lost.Checked = True
        Raise(f.PictureBox2, "OnClick", EventArgs.Empty)
        Assert.Equal(0.0!, Main.slab.M_uo)
    End Sub

    <Fact>
    Sub ContinuousSpansCrackTheSpanAsASingleSpanDoes()
        Dim f = Started()
        ShowTab(f, 2)
        ' With the supports fully cracked, what is left is the span's own effective inertia,
        ' weighted 1/2 on an external span and on an internal one.
        Dim span = Graphics_sub.I_eff(0, "s", Main.slab.Ms_s, 0)
        Near(span / 2 + Main.slab.I_xln.s / 2, Graphics_sub.I_eff(2, "s", Main.slab.Ms_s, 1.0E+30))
        Near(span / 2 + Main.slab.I_xln.s / 4 + Main.slab.I_xrn.s / 4, Graphics_sub.I_eff(1, "s", Main.slab.Ms_s, 1.0E+30))
    End Sub

    ''' <summary>Runs a report's page handler page by page, as PrintDocument does.</summary>
    Private Function Pages(ByVal handler As String) As Integer
        Dim f = Started()
        f.reo_update()
        Composite.Strength()
        Print.pagenum = 1
        Dim method = GetType(Print).GetMethod(handler, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim e As Printing.PrintPageEventArgs
        Do
            Pages += 1
            Using bmp As New Bitmap(850, 1100), g = Graphics.FromImage(bmp)
                e = New Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), New Printing.PageSettings())
                method.Invoke(Nothing, New Object() {Nothing, e})
            End Using
        Loop While e.HasMorePages And Pages < 10
    End Function

    <Fact>
    Sub PrintResultsIsFourPages()
        Main.QA = False
        Assert.Equal(4, Pages("Complete_printpage"))
        ' The last page is fire design, a composite-stage graph.
        Assert.True(Main.Ref(5).swt And Main.Ref(4).swt)
    End Sub

    <Fact>
    Sub QAPrintIsTwoPages()
        Main.QA = True
        Assert.Equal(2, Pages("QA_printpage"))
    End Sub

    <Fact>
    Sub SavedProjectOpensAgain()
        Dim f = Started()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".tuk")
        f.TXT_PRJNAME.Text = "Level 2, north"
        f.txt_turedek.SelectedIndex = 1
        Dim profile = f.txt_turedek.Text
        f.Chk_lost.Checked = True
        f.RB_span_sim.Checked = True
        f.CMB_P_Reo.SelectedIndex = 2
        TypeAndLeave(f.Txt_Span, "5200")
        TypeAndLeave(f.Txt_Q, "4.0")
        AnswerFileDialog(path)
        f.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal(path, Main.openfilename)

        f = Started()
        AnswerFileDialog(path)
        f.OpenToolStripMenuItem.PerformClick()
        IO.File.Delete(path)
        Assert.Equal("Level 2, north", f.TXT_PRJNAME.Text)
        Assert.Equal(profile, f.txt_turedek.Text)
        Assert.True(f.Chk_lost.Checked)
        Assert.True(f.RB_span_sim.Checked)
        Assert.Equal("12", f.CMB_P_Reo.Text)
        Assert.Equal("5200", f.Txt_Span.Text)
        Assert.Equal(5200.0!, Main.slab.span)
        Assert.Equal(4.0!, Main.slab.Q)
    End Sub

    <Fact>
    Sub AboutShowsTheDisclaimer()
        Dim f = Started()
        f.AboutToolStripMenuItem.PerformClick()
        Dim about As Form3 = Decking_Design.My.MyProject.Forms.Form3
        Assert.True(about.Visible)
        Assert.Contains("engineer", about.RichTextBox1.Text)
        about.Close()
    End Sub
End Class
