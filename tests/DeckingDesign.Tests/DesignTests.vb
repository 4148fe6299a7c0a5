''' <summary>The Design Parameters tab: deck, slab, loads, reinforcement and environment.</summary>
Public Class DesignTests
    <Fact>
    Sub DeckDetailsGiveTheSection()
        ' Started clears the module state and the default Form1 before making its selections, so
        ' each test begins from the same deck, span and loads whatever ran before it.
        Dim f = Started()
        f.txt_turedek.SelectedIndex = 1
        ' Near allows a relative error of 0.00001, so 196 must match to within about 0.002; the
        ' centroid and inertia are checked against wider InRange bands instead.
        Near(196, Main.prob.t_wp.A)
        Assert.InRange(Main.prob.y_b, 68.85, 68.95)
        Assert.InRange(Main.prob.I_x, 2165000, 2175000)
        Assert.Equal("Deck Weight = 0.34 kPa", f.Label41.Text)
        ' A solid deck: the slab weight, less the deck's, is the whole slab depth.
        Assert.Equal("Effective Depth = 220.0 mm/m", f.Label19.Text)
        Assert.Equal("", f.Label40.Text)
        Assert.Equal(Color.Black, f.txt_turedek.ForeColor)
        ' Black for index 1 and red for index 2 are both read straight after the selection
        ' changes, with no box left and no tab shown.
        f.txt_turedek.SelectedIndex = 2
        Assert.Equal(Color.Red, f.txt_turedek.ForeColor)
    End Sub

    <Fact>
    Sub EachDeckTypeHasItsNameAndPicture()
        Dim f = Started()
        Dim names() As String = {"Truss-solid/Truss-solid", "Truss-voided/Truss-voided", "Truss-solid/Infill-solid", "Truss-voided/Infill-solid", "Truss-voided/Infill-voided"}
        Dim types() As Integer = {1, 2, 3, 4, 5, 9}
        For i = 1 To 5
            ' Clearing the picture first means the NotNull check proves that each selection loads
            ' an image, rather than passing on the previous one.
            f.PictureBox4.Image = Nothing
            f.Combo_type.SelectedIndex = i
            ' names has five entries, for indices 0 to 4, so at i = 5 the sixth type skips the
            ' name check and only its mapping to Type 9 is checked.
            If i < 5 Then Assert.Equal(names(i), f.Label42.Text)
            Assert.Equal(types(i), Main.prob.Type)
            Assert.NotNull(f.PictureBox4.Image)
        Next
        ' The sixth type locks the plate boxes and forces lost formwork.
        Assert.False(f.txt_tpt.Enabled)
        Assert.False(f.Chk_lost.Enabled)
        Assert.True(f.Chk_lost.Checked)
        ' FreshState sets lost to 0, so 1 here follows from selecting the sixth type.
        Assert.Equal(1, Print.lost)
        f.Combo_type.SelectedIndex = 1
        Assert.True(f.txt_tpt.Enabled)
        ' A voided deck shows the depth its voids take away.
        Assert.StartsWith("Eff. Void Depth = ", f.Label40.Text)
    End Sub

    <Fact>
    Sub LoadsGiveTheMomentsOfEachSpanType()
        Dim f = Started()
        Dim L2 As Double = 7000.0 ^ 2
        f.RB_span_sim.Checked = True
        Assert.Equal(0, Main.slab.span_type)
        TypeAndLeave(f.Txt_Q, "4.0")
        ' designloads gives wu = dLF * G + LLF * Q; with G = 1.0 and Q = 4.0, the expected 7.2
        ' needs factors of 1.2 and 1.5.
        Dim wu As Double = 1.2 * 1.0 + 1.5 * 4.0
        Near(wu, Main.slab.wu)
        Near(wu * L2 / 8, Main.slab.Ms_u)
        Assert.Equal(0.0!, Main.slab.Ms_nu)
        f.RB_span_in.Checked = True
        Assert.Equal(1, Main.slab.span_type)
        TypeAndLeave(f.Txt_Gs, "1.0")
        ' Type 1 takes L²/24 in the span and L²/12 at the supports, e.g. 7.2 * 49,000,000 / 24 =
        ' 14,700,000.
        Near(wu * L2 / 24, Main.slab.Ms_u)
        Near(wu * L2 / 12, Main.slab.Ms_nu)
        f.RB_span_ext.Checked = True
        Assert.Equal(2, Main.slab.span_type)
        TypeAndLeave(f.Txt_Qc, "1.0")
        ' Type 2 takes 9/128 in the span and 1/8 over the support, so Ms_nu here equals the
        ' simple-span Ms_u checked at the start.
        Near(wu * L2 * 9 / 128, Main.slab.Ms_u)
        Near(wu * L2 / 8, Main.slab.Ms_nu)
        ' The wet-concrete deflection, rounded to 5 mm, is the precamber.
        Assert.Equal(Format(Math.Round(Main.slab.dc3 / 5) * 5, "0 mm"), f.Label_pre.Text)
        Assert.InRange(Main.slab.dc3, 60, 70)
    End Sub

    <Fact>
    Sub SpanAndDepthAreClampedWhenTheBoxIsLeft()
        Dim f = Started()
        ' 200 is below the accepted range and 20000 above it; leaving the box clamps them to 600
        ' and 10000.
        TypeAndLeave(f.Txt_Span, "200")
        Assert.Equal("600", f.Txt_Span.Text)
        Assert.Equal(600.0!, Main.slab.span)
        TypeAndLeave(f.Txt_Span, "20000")
        Assert.Equal(10000.0!, Main.slab.span)
        ' Each keystroke caps the depth at 500; leaving the box lifts it to 40 over the deck.
        f.Txt_slab_d.Text = "650"
        Assert.Equal("500", f.Txt_slab_d.Text)
        TypeAndLeave(f.Txt_slab_d, "120")
        Assert.Equal("200", f.Txt_slab_d.Text)
        Assert.Equal(200.0!, Main.slab.d_c)
    End Sub

    <Fact>
    Sub ReinforcementAndEnvironmentReachTheDesign()
        Dim f = Started()
        Assert.Equal("", f.Label44.Text)
        f.CMB_P_Reo.SelectedIndex = 2
        ' 30 mm of cover at FRL 60 lies between 25 (0.6) and 50 (1.0).
        Assert.Equal("68 % effective in fire", f.Label44.Text)
        Assert.Equal(12.0!, Main.reinf(1).d)
        Assert.Equal(0.65!, Main.k_4)
        Assert.Equal(28.0!, Main.t_l)
        Assert.Equal(10950.0!, Main.t_c)
        ' The crack-control spacing: 3.5 x 60 mm of topping gives 235, rounded to 225.
        ShowTab(f, 2)
        Assert.Equal(225.0!, Main.reinf(3).A)
        f.cmb_crctl.SelectedIndex = 0
        ShowTab(f, 2)
        Assert.Equal(300.0!, Main.reinf(3).A)
    End Sub

    <Fact>
    Sub FireEffectivenessIsInterpolatedOnTheCover()
        ' CDbl turns each Single result into a Double, so the last argument can set the comparison
        ' to five decimal places.
        Assert.Equal(0.3, CDbl(FENDETIA.R_st(60, 17.5)), 5)
        Assert.Equal(0, CDbl(FENDETIA.R_st(90, 15)), 5)
        Assert.Equal(0.775, CDbl(FENDETIA.R_st(120, 65)), 5)
        Assert.Equal(1, CDbl(FENDETIA.R_st(180, 200)), 5)
    End Sub

    <Fact>
    Sub CrackControlSpacingFollowsLocationAndCondition()
        ' These lines set the Main fields directly instead of calling Started, so crack_control
        ' also runs on any other state the previous test left behind.
        Main.prob.d = 110
        Main.slab.d_c = 150
        Main.slab.loc_cc = 2
        AS2327.crack_control()
        Assert.Equal(200.0!, Main.reinf(3).A)
        Main.slab.loc_cc = 1
        Main.slab.deg_cc = 1
        Main.slab.d_c = 190
        AS2327.crack_control()
        Assert.Equal(175.0!, Main.reinf(3).A)
        Main.slab.loc_cc = 0
        Main.slab.deg_cc = 2
        AS2327.crack_control()
        Assert.Equal(100.0!, Main.reinf(3).A)
    End Sub
End Class
