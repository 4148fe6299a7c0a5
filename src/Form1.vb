' Runs the main input form of a composite deck slab design tool. Each control change copies its
' value into shared state on Main (prob, slab, reinf, Ref and a few scalars), then recomputes
' through Trueini, reo_update and designloads, which lead on to the Composite routines and the
' result painters. Trueini turns the deck type, profile depth and plate thickness choices into
' section values, self weight and shear capacity, so most handlers call it before designloads. The
' Ref array holds clickable result rectangles and on/off flags: mouse handlers switch the flags
' and repaint, and the print handlers set the same flags to choose which graph each box shows.
' Startup runs an online version check, shows the about dialog, seeds the combo defaults and
' computes the first loads.
Imports System.Net
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D


Public Class Form1

    

    ''' <summary>
    ''' Startup order matters: the version string is stored before Scrape compares against it, and
    ''' the modal about dialog blocks until closed. The combo defaults are then set, each firing its
    ''' change handler. Finally the slab inputs are read and loads computed.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim frm_about As Form3
        frm_about = New Form3()

        ' Stored on Main before Scrape runs, because Scrape compares the downloaded text against
        ' this value.
        Main.versiontxt = "0.231209"
        frm_about.Label1.Text = "TRUEDEK Version " & Main.versiontxt

        ' Scrape may show a message box and change the window title; any network failure is caught
        ' inside it, so loading always continues.
        Scrape()
        ' Button2 starts the QA print path (Button2_Click sets Main.QA and calls
        ' Initializeprint(2)), so it stays hidden unless something later makes it visible.
        Button2.Visible = False
        GroupBox7.Visible = False
        ' ShowDialog is modal, so the combo defaults below are not applied until the user closes
        ' the about dialog.
        frm_about.ShowDialog()

        ' ini's
        txt_turedek.SelectedIndex = 3
        ' Changing a SelectedIndex raises SelectedIndexChanged, so several of these assignments
        ' already run Trueini or reo_update (CMB_N_reo_l twice, since two handlers list it) while
        ' other inputs still hold designer defaults; the explicit calls at the end settle the
        ' final state.
        Combo_FLR.SelectedIndex = 0
        CMB_P_Reo.SelectedIndex = 0
        CMB_N_reo_l.SelectedIndex = 3
        CMB_N_reo_R.SelectedIndex = 3

        ' Index 1 makes reo_update set k_4 to 0.65.
        Cmb_env.SelectedIndex = 1

        ' Index 5 falls to the else branch in reo_update (t_l = 28); cmb_tc index 8 likewise falls
        ' to its else (t_c = 10950).
        CMB_TL.SelectedIndex = 5
        cmb_tc.SelectedIndex = 8
        ' Index 1 gives deg_cc = 1 and Cmb_exp index 0 gives loc_cc = 0 in reo_update.
        cmb_crctl.SelectedIndex = 1
        Cmb_exp.SelectedIndex = 0

        ' reo_update reads this combo's text through Val as the positive bar spacing reinf(1).s.
        TXT_P_reospc.SelectedIndex = 2

        ' The Combo_type handler runs slab_update, Trueini and designloads, and at index 0 also
        ' forces the spacing box to 250.
        Combo_type.SelectedIndex = 0


        ' span_type is coded 2, 1 or 0 for the three radio buttons; the tests run in sequence, so
        ' if more than one were checked the last test would win.
        If RB_span_ext.Checked = True Then
            Main.slab.span_type = 2
        End If

        If RB_span_in.Checked = True Then
            Main.slab.span_type = 1
        End If

        If RB_span_sim.Checked = True Then
            Main.slab.span_type = 0
        End If

        ' Run again now that every combo holds its final default, so prob values reflect the real
        ' selections rather than the partial ones seen by the handlers above.
        Trueini()

        Main.slab.n = 1

        ' Val parses only leading numeric characters and returns 0 when there are none, so an
        ' empty or non-numeric box gives 0 rather than an error.
        Main.slab.span = Val(Txt_Span.Text)
        Main.slab.d_c = Val(Txt_slab_d.Text)
        Main.slab.f_c = Val(Combo_fc.Text)
        Main.slab.Q_s3 = Val(Txt_Qc.Text)

        Main.slab.Q = Val(Txt_Q.Text)
        Main.slab.G = Val(Txt_Gs.Text)
        ' designloads comes after every slab input above is assigned, since it is the last step of
        ' startup that turns them into loads.
        Call designloads()


  
        ' In the print handlers Ref(0), Ref(1) and Ref(2) on select the Design Actions, stresses
        ' and Deflections graphs, and Ref(3) on selects the formwork page; these two flags are the
        ' startup selection.
        Main.Ref(3).swt = True
        Main.Ref(0).swt = True
        ' Starting folder; the Open command replaces it after its file dialog closes.
        Main.savedir = CurDir()

    End Sub


    ''' <summary>
    ''' Central recompute: reads the deck type, profile and plate thickness controls, fills the prob
    ''' section values, self weight and shear capacity, then calls reo_update, designloads and
    ''' Composite.stress and refreshes the weight and depth labels. Nearly every input handler calls
    ''' it. Because reo_update itself calls designloads, loads are computed at least twice per call.
    ''' </summary>
    Sub Trueini()

        ' Combo indices 0 to 4 map to types 1 to 5 and index 5 to type 9; types 6 to 8 are not
        ' produced by this mapping.
        If Combo_type.SelectedIndex = 0 Then
            Main.prob.Type = 1
            Txt_space.Text = 250
            Label42.Text = "Truss-solid/Truss-solid"
        ElseIf Combo_type.SelectedIndex = 1 Then
            Main.prob.Type = 2
            Label42.Text = "Truss-voided/Truss-voided"
        ElseIf Combo_type.SelectedIndex = 2 Then
            Main.prob.Type = 3
            Label42.Text = "Truss-solid/Infill-solid"
        ElseIf Combo_type.SelectedIndex = 3 Then
            Main.prob.Type = 4
            Label42.Text = "Truss-voided/Infill-solid"
        ElseIf Combo_type.SelectedIndex = 4 Then
            Main.prob.Type = 5
            Label42.Text = "Truss-voided/Infill-voided"
        ElseIf Combo_type.SelectedIndex = 5 Then
            Main.prob.Type = 9
            Label42.Text = "PremierDek"
        End If




        ' Fixed str values for the top, web and bottom plates; Z_n and Z_p below scale by these.
        Main.prob.t_tp.str = 250
        Main.prob.t_wp.str = 500
        Main.prob.t_bp.str = 550
       


        ' Colour check only: black marks a thickness text accepted for the profile whose d is 110,
        ' red marks anything else. Any other profile turns the profile box red and leaves the
        ' plate boxes' colours as they were.
        If txt_turedek.Text = "Truedek110" Then
            txt_turedek.ForeColor = Color.Black


            ' For this profile, top plate texts 2.4, 1.9 and 1.6 are accepted. The web and bottom
            ' plates are checked only under 2.4, and the bottom plate only with web 0.9. So top
            ' 3.0 shows red even though the table below has values for it.
            If txt_tpt.Text = "2.4" Then
                txt_tpt.ForeColor = Color.Black

                If txt_wpt.Text = "0.9" Then
                    txt_wpt.ForeColor = Color.Black
                    If txt_bpt.Text = "1.0" Then
                        txt_bpt.ForeColor = Color.Black

                    ElseIf txt_bpt.Text = "0.75" Then
                        txt_bpt.ForeColor = Color.Black
                    Else
                        txt_bpt.ForeColor = Color.Red
                    End If

                ElseIf txt_wpt.Text = "0.7" Then
                    txt_wpt.ForeColor = Color.Black

                Else
                    txt_wpt.ForeColor = Color.Red
                End If
            ElseIf txt_tpt.Text = "1.9" Then
                txt_tpt.ForeColor = Color.Black
            ElseIf txt_tpt.Text = "1.6" Then
                txt_tpt.ForeColor = Color.Black
            Else
                txt_tpt.ForeColor = Color.Red
            End If
        Else
            txt_turedek.ForeColor = Color.Red

        End If


        ' Bottom plate table: two texts set t, A, y_c and I_x; any other text has no branch, so
        ' the values from the previous call stay in place.
        If txt_bpt.Text = "1.0" Then
            Main.prob.t_bp.t = 1
            Main.prob.t_bp.A = 339.6
            Main.prob.t_bp.y_c = 6.36
            Main.prob.t_bp.I_x = 10904.6
        ElseIf txt_bpt.Text = "0.75" Then
            Main.prob.t_bp.t = 0.75
            Main.prob.t_bp.A = 254.7
            Main.prob.t_bp.y_c = 6.36
            Main.prob.t_bp.I_x = 8174
        End If

        ' Only the web thickness is chosen here; the web A is derived from d once d is known.
        If txt_wpt.Text = "0.9" Then
            Main.prob.t_wp.t = 0.9
        ElseIf txt_wpt.Text = "0.7" Then
            Main.prob.t_wp.t = 0.7
        End If

        ' Profile text sets d, Vd_a and Vd_o; unmatched text keeps the previous values, so d must
        ' be settled before the web A and the top plate tables use it.
        If txt_turedek.Text = "Truedek160" Then
            Main.prob.d = 160
            Main.prob.Vd_a = 42
            Main.prob.Vd_o = 91
        ElseIf txt_turedek.Text = "Truedek170" Then
            Main.prob.d = 170
            Main.prob.Vd_a = 42
            Main.prob.Vd_o = 91
        ElseIf txt_turedek.Text = "Truedek140" Then
            Main.prob.d = 140
            Main.prob.Vd_a = 37
            Main.prob.Vd_o = 103
        ElseIf txt_turedek.Text = "Truedek110" Then
            Main.prob.d = 110
            Main.prob.Vd_a = 29
            Main.prob.Vd_o = 120
        ElseIf txt_turedek.Text = "Truedek90" Then
            Main.prob.d = 90
            Main.prob.Vd_a = 23
            Main.prob.Vd_o = 132
        End If

        ' Example: d = 110 and web t = 0.9 give A = (110 + 30) × 2 × 0.9 = 252.
        Main.prob.t_wp.A = (Main.prob.d + 30) * 2 * Main.prob.t_wp.t

        ' The two shallowest profiles use one top plate table and the others a second; for text
        ' 2.4, A is 547.2 in the first and 499.2 in the second.
        If txt_turedek.Text = "Truedek110" Or txt_turedek.Text = "Truedek90" Then
            If txt_tpt.Text = "3.0" Then
                Main.prob.t_tp.t = 3
                Main.prob.t_tp.A = 684
                Main.prob.t_tp.y_c = -2.26
                Main.prob.t_tp.I_x = 9568.3

            ElseIf txt_tpt.Text = "2.4" Then
                Main.prob.t_tp.t = 2.4
                Main.prob.t_tp.A = 547.2
                Main.prob.t_tp.y_c = -2.26
                Main.prob.t_tp.I_x = 7561.9

            ElseIf txt_tpt.Text = "1.9" Then
                Main.prob.t_tp.t = 1.9
                Main.prob.t_tp.A = 433.2

                Main.prob.t_tp.y_c = -2.26
                Main.prob.t_tp.I_x = 5937.8

            ElseIf txt_tpt.Text = "1.6" Then
                Main.prob.t_tp.t = 1.6
                Main.prob.t_tp.A = 358.3
                Main.prob.t_tp.y_c = -2.3
                Main.prob.t_tp.I_x = 4944.8
            End If
        Else
            If txt_tpt.Text = "3.0" Then
                Main.prob.t_tp.t = 3
                Main.prob.t_tp.A = 624
                Main.prob.t_tp.y_c = -2.48
                Main.prob.t_tp.I_x = 9187.9

            ElseIf txt_tpt.Text = "2.4" Then
                Main.prob.t_tp.t = 2.4
                Main.prob.t_tp.A = 499.2
                Main.prob.t_tp.y_c = -2.48
                Main.prob.t_tp.I_x = 7270.6

            ElseIf txt_tpt.Text = "1.9" Then
                Main.prob.t_tp.t = 1.9
                Main.prob.t_tp.A = 395.2

                Main.prob.t_tp.y_c = -2.48
                Main.prob.t_tp.I_x = 5714

            ElseIf txt_tpt.Text = "1.6" Then
                Main.prob.t_tp.t = 1.6
                Main.prob.t_tp.A = 332.8
                Main.prob.t_tp.y_c = -2.48
                Main.prob.t_tp.I_x = 4794.5
            End If

        End If
        
        ' Fixed-section branch, taken when the type combo text matches this literal: y_b and I_x
        ' are fixed, Z_n uses 20 minus y_b, and the top and web plate values are zeroed so the
        ' self weight below counts only the bottom plate.
        If Combo_type.Text = "D-D-D PremierDek" Then

            Main.prob.y_b = 5.69
            Main.prob.I_x = 10904

            Main.prob.Z_n = Main.prob.I_x / (20 - Main.prob.y_b) * Main.prob.t_bp.str * 0.8
            Main.prob.Z_p = Main.prob.I_x / (Main.prob.y_b) * Main.prob.t_bp.str * 0.8

            ' M_u is 0.9 times the smaller of Z_p and Z_n, times 1000 divided by the spacing;
            ' spacing 250 multiplies by 4. A spacing box reading 0 gives Double division by zero,
            ' which yields Infinity rather than raising an error.
            Main.prob.M_u = 0.9 * Math.Min(Main.prob.Z_p, Main.prob.Z_n) * 1000 / Val(Txt_space.Text)

            Main.prob.t_tp.t = 0.0
            Main.prob.t_tp.A = 0.0
            Main.prob.t_tp.y_c = 0.0
            Main.prob.t_tp.I_x = 0.0
            Main.prob.t_wp.A = 0.0

        Else


            ' y_b is the A-weighted mean of the top plate level (y_c + d) and the bottom plate
            ' y_c; the web is not included. Example, d 110, top 2.4, bottom 1.0: (107.74 × 547.2 +
            ' 6.36 × 339.6) / 886.8 ≈ 68.92.
            Main.prob.y_b = ((Main.prob.t_tp.y_c + Main.prob.d) * Main.prob.t_tp.A + Main.prob.t_bp.y_c * Main.prob.t_bp.A) / (Main.prob.t_bp.A + Main.prob.t_tp.A)

            ' Parallel-axis sum: each plate's own I_x plus its A times the square of its offset
            ' from y_b.
            Main.prob.I_x = (Main.prob.t_tp.A * (Main.prob.t_tp.y_c + Main.prob.d - Main.prob.y_b) ^ 2 + Main.prob.t_bp.A * (Main.prob.t_bp.y_c - Main.prob.y_b) ^ 2 + Main.prob.t_bp.I_x + Main.prob.t_tp.I_x)



            ' Z_n divides I_x by the distance from y_b up to d and Z_p by y_b itself; each is
            ' scaled by its plate's str and 0.8.
            Main.prob.Z_n = Main.prob.I_x / (Main.prob.d - Main.prob.y_b) * Main.prob.t_tp.str * 0.8
            Main.prob.Z_p = Main.prob.I_x / (Main.prob.y_b) * Main.prob.t_bp.str * 0.8

            Main.prob.M_u = 0.9 * Math.Min(Main.prob.Z_n, Main.prob.Z_p) * 1000 / Val(Txt_space.Text)
        End If



        ' Types 3 to 5 force the spacing to 500 and spread the bottom plate over 250 but the top
        ' and web over 500; other types spread all three over the spacing. Writing Txt_space.Text
        ' raises Txt_space_TextChanged when the text changes, which re-enters Trueini once; that
        ' inner pass computes M_u with the new spacing.
        If Main.prob.Type = 3 Or Main.prob.Type = 4 Or Main.prob.Type = 5 Then
            Txt_space.Text = "500"
            Main.prob.g_sw = Main.prob.t_bp.A * 78.5 * 1000 / 250 / 1000000 + (Main.prob.t_tp.A + Main.prob.t_wp.A) * 78.5 * 1000 / Val(Txt_space.Text) / 1000000
        ElseIf Main.prob.Type = 6 Or Main.prob.Type = 7 Or Main.prob.Type = 8 Then
            Txt_space.Text = "375"
            Main.prob.g_sw = Main.prob.t_bp.A * 78.5 * 1000 / 250 / 1000000 + (Main.prob.t_tp.A + Main.prob.t_wp.A) * 78.5 * 1000 / Val(Txt_space.Text) / 1000000
        Else
            Txt_space.Text = "250"
            ' Example, type 1 with 339.6 + 547.2 + 252 = 1138.8: 1138.8 × 78.5 × 1000 / 250 /
            ' 1000000 ≈ 0.36, shown as Deck Weight 0.36 kPa.
            Main.prob.g_sw = (Main.prob.t_bp.A + Main.prob.t_tp.A + Main.prob.t_wp.A) * 78.5 * 1000 / Val(Txt_space.Text) / 1000000
        End If

        ' Compute the punching shear Capacity

        If Combo_type.Text = "D-D-D PremierDek" Then
            ' Fixed-section type gets a single V_up value; the others choose theirs from the web
            ' thickness below.
            Main.prob.V_up = 2000

        Else
            ' The 0.89 threshold splits the two web options: 0.9 gives 11700 and 0.7 gives 9270.
            If Main.prob.t_wp.t > 0.89 Then
                Main.prob.V_up = 11700
            Else
                Main.prob.V_up = 9270
            End If
        End If

        ' Number of spacings per 1000, so spacing 250 gives 4 and V_u = 4 × V_up.
        Main.slab.space = 1000 / Val(Txt_space.Text)
        ' V_up is in kN/m -- convert to unit length 
        Main.prob.V_u = Main.prob.V_up * Main.slab.space

        Main.slab.f_c = Combo_fc.Text
        Main.slab.d_c = Txt_slab_d.Text
        ' reo_update uses slab.d_c in its R_st call, so d_c is assigned just before it.
        Call reo_update()

        ' Indices 0 to 3 map straight to no_props; anything else, including -1 when nothing is
        ' selected, gives 0.
        If Cmb_props.SelectedIndex = 0 Then
            Main.no_props = 0
        ElseIf Cmb_props.SelectedIndex = 1 Then
            Main.no_props = 1
        ElseIf Cmb_props.SelectedIndex = 2 Then
            Main.no_props = 2
        ElseIf Cmb_props.SelectedIndex = 3 Then
            Main.no_props = 3
        Else
            Main.no_props = 0
        End If

        ' Val turns an empty pre-camber box into 0.
        Main.pre_camb = Val(txt_precamb.Text)

        ' designloads runs before Composite.stress so the stress step follows this call's load
        ' update.
        Call designloads()
        Call Composite.stress()



        Label41.Text = "Deck Weight = " & Format(Main.prob.g_sw, "0.00") & " kPa"

        ' The result of designloads (wsp) less the deck self weight is divided by g × compo.roe /
        ' (1000 × 1000000) and by 1000 for display; the void label is cleared when wsv is not
        ' positive.
        Label19.Text = "Effective Depth = " & Format((Main.slab.wsp - Main.prob.g_sw) / (Main.g * compo.roe / (1000 * 1000000)) / 1000, "0.0") & " mm/m"
        If Main.slab.wsv > 0 Then
            Label40.Text = "Eff. Void Depth = " & Format(Main.slab.wsv / (Main.g * compo.roe / (1000 * 1000000)) / 1000, "0.0") & " mm/m"
        Else
            Label40.Text = ""

        End If

    End Sub



    ''' <summary>
    ''' Every profile and plate thickness selector reruns the full recompute so section values,
    ''' loads and labels stay consistent.
    ''' </summary>
    Private Sub txt_wpt_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txt_wpt.SelectedIndexChanged
        Trueini()
    End Sub

    Private Sub txt_tpt_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txt_tpt.SelectedIndexChanged
        Trueini()
    End Sub


    Private Sub txt_bpt_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txt_bpt.SelectedIndexChanged
        Trueini()
    End Sub

    Private Sub txt_turedek_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txt_turedek.SelectedIndexChanged
        Trueini()

    End Sub

    ''' <summary>
    ''' Trueini writes this box for several types; the write only raises this event when the text
    ''' actually changes, so the re-entry stops after one pass.
    ''' </summary>
    Private Sub Txt_space_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt_space.TextChanged
        Trueini()
    End Sub

    Private Sub Label9_Click(sender As System.Object, e As System.EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' Paint handlers pass "S" where the print handlers pass "P" to the same drawing routines.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        Call formresults(e.Graphics, 0, 5, "S")

    End Sub

    ''' <summary>
    ''' Span is clamped to 600–10000 before it is stored: 12000 becomes 10000, and empty text (Val
    ''' 0) becomes 600.
    ''' </summary>
    Private Sub Txt_Span_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Span.LostFocus

        If Val(Txt_Span.Text) < 600 Then Txt_Span.Text = 600
        If Val(Txt_Span.Text) > 10000 Then Txt_Span.Text = 10000

        Main.slab.span = Val(Txt_Span.Text)

        Call Trueini()
        Call designloads()

    End Sub

    ''' <summary>
    ''' Depth is clamped to 100–700 and then raised to at least d + 40 for every type except 9, so
    ''' with d = 110 the minimum is 150. Each write also fires Txt_slab_d_TextChanged, whose
    ''' slab_update caps first at 500, or 300 for types 3, 4, 5 and 9.
    ''' </summary>
    Private Sub Txt_slab_d_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_slab_d.LostFocus

        If Val(Txt_slab_d.Text) < 100 Then Txt_slab_d.Text = 100
        If Val(Txt_slab_d.Text) > 700 Then Txt_slab_d.Text = 700

        If Val(Txt_slab_d.Text) < Main.prob.d + 40 And Main.prob.Type <> 9 Then
            Txt_slab_d.Text = Main.prob.d + 40
        End If

        Main.slab.d_c = Val(Txt_slab_d.Text)

        Call Trueini()
        Call designloads()

    End Sub


    ''' <summary>
    ''' Single composite page: header numbered 2, composite results text, then the three graph
    ''' boxes. Ref(3) is cleared so the composite results are drawn. Each graph is chosen by setting
    ''' Ref(0), Ref(1) or Ref(2) before formgraphresults. HasMorePages is never set, so the job ends
    ''' after one page.
    ''' </summary>
    Private Sub printinp_printcpage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim page_ht, page_wd, mrg_wd, left_mr, right_mr, top_mr, bottom_mr As Single
        Dim precam(100) As Single
        Dim stringformat As New StringFormat()
        Dim bandfont As New Font("Arial", 10, FontStyle.Underline)
        Dim bandfont1 As New Font("Arial", 12, FontStyle.Underline)

        Dim normalfont As New Font("Arial", 10)

        Dim normalfontBrush As New SolidBrush(Color.Black)
        Dim mypen As New Pen(Color.LightGray, 1)
        Dim stringformat1 As New StringFormat()
        Dim lst_txt_band As Integer
        lst_txt_band = 2
        stringformat1.Alignment = StringAlignment.Near
        stringformat1.LineAlignment = StringAlignment.Far

        page_ht = e.PageBounds.Height
        page_wd = e.PageBounds.Width

        left_mr = e.MarginBounds.Left
        right_mr = e.MarginBounds.Right
        top_mr = e.MarginBounds.Top
        bottom_mr = e.MarginBounds.Bottom

        mrg_wd = e.PageBounds.Width
        page_ht = e.PageBounds.Height

        ' Cleared before the header and results are drawn; the flags are left as the last graph
        ' needed them when printing ends.
        Main.Ref(3).swt = False
        Call headers(e.Graphics, right_mr, left_mr, top_mr, bottom_mr, lst_txt_band)

        stringformat.Alignment = StringAlignment.Near
        e.Graphics.DrawString("Composite Design", bandfont1, normalfontBrush, left_mr, top_mr + 20, stringformat)

        Call Compresults(e.Graphics, top_mr + 40, left_mr, "P", e.MarginBounds.Right)


        Dim Polygon_Top, Polygon_Box_Left, Polygon_Box_hgt, Polygon_Box_wd As Single


        Polygon_Top = top_mr + (right_mr - left_mr) / 2
        Main.Ref(0).swt = True
        Main.Ref(1).swt = False
        Main.Ref(2).swt = False

        Polygon_Box_Left = left_mr
        Polygon_Top = top_mr + 330
        ' Each box spans the margin width and is a 3.5th of it tall; the first starts 330 below
        ' the top margin and each next one 30 below the previous. A 650 wide margin gives boxes
        ' about 185.7 tall at 330, 545.7 and 761.4.
        Polygon_Box_hgt = (right_mr - left_mr) / 3.5

        e.Graphics.DrawString("Design Actions", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)
        ' In this first box the rectangle is drawn before the graph; in the stresses box below the
        ' order is reversed, so the outline lies on top of that graph.
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")

        Main.Ref(0).swt = False
        Main.Ref(1).swt = True
        Main.Ref(2).swt = False

        Polygon_Box_Left = left_mr
        Polygon_Top = Polygon_Top + Polygon_Box_hgt + 30

        e.Graphics.DrawString("TRUEDEK Stresses", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)


        Main.Ref(0).swt = False
        Main.Ref(1).swt = False
        Main.Ref(2).swt = True


        Polygon_Box_Left = left_mr
        Polygon_Top = Polygon_Top + Polygon_Box_hgt + 30

        e.Graphics.DrawString("Deflections", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")

    End Sub

    ''' <summary>
    ''' Formwork results with Ref(3) on, numbered page 1; the next call draws the composite section
    ''' with Ref(3) off on page 2.
    ''' </summary>
    Private Sub printinp_printfpage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Layout values repeat the composite page handler so both jobs place the graphs
        ' identically.
        Dim page_ht, page_wd, mrg_wd, left_mr, right_mr, top_mr, bottom_mr As Single
        Dim precam(100) As Single
        Dim stringformat As New StringFormat()
        Dim bandfont As New Font("Arial", 10, FontStyle.Underline)
        Dim bandfont1 As New Font("Arial", 12, FontStyle.Underline)
        Dim normalfont As New Font("Arial", 10)

        Dim normalfontBrush As New SolidBrush(Color.Black)
        Dim mypen As New Pen(Color.LightGray, 1)
        Dim stringformat1 As New StringFormat()
        Dim lst_txt_band As Integer
        ' Static, so the value survives between the PrintPage events of one job: the first event
        ' draws the formwork page and sets it, and the next jumps to composite_page, which clears
        ' it again so the next job starts on the formwork page.
        Static composite_next As Boolean
        lst_txt_band = 1
        If composite_next Then lst_txt_band = 2
        ' Set early so the formwork page always requests another page; only the composite branch
        ' sets it False to end the job.
        e.HasMorePages = True
        stringformat1.Alignment = StringAlignment.Near
        stringformat1.LineAlignment = StringAlignment.Far

        page_ht = e.PageBounds.Height
        page_wd = e.PageBounds.Width

        left_mr = e.MarginBounds.Left
        right_mr = e.MarginBounds.Right
        top_mr = e.MarginBounds.Top
        bottom_mr = e.MarginBounds.Bottom

        mrg_wd = e.PageBounds.Width
        page_ht = e.PageBounds.Height
        ' Set before the header, and cleared again on the composite page after the jump.
        Main.Ref(3).swt = True

        Call headers(e.Graphics, right_mr, left_mr, top_mr, bottom_mr, lst_txt_band)
        ' The header is already drawn with page number 2 here, so the jump keeps the numbering
        ' right.
        If composite_next Then GoTo composite_page

        stringformat.Alignment = StringAlignment.Near
        e.Graphics.DrawString("Formwork Design", bandfont1, normalfontBrush, left_mr, top_mr + 20, stringformat)

        Call formworkcalcs.formresults(e.Graphics, top_mr + 40, left_mr, "P")


        Dim Polygon_Top, Polygon_Box_Left, Polygon_Box_hgt, Polygon_Box_wd As Single


        Polygon_Top = top_mr + (right_mr - left_mr) / 2
        Main.Ref(0).swt = True
        Main.Ref(1).swt = False
        Main.Ref(2).swt = False

        Polygon_Box_Left = left_mr
        Polygon_Top = top_mr + 330
        Polygon_Box_hgt = (right_mr - left_mr) / 3.5

        e.Graphics.DrawString("Design Actions", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")

        Main.Ref(0).swt = False
        Main.Ref(1).swt = True
        Main.Ref(2).swt = False

        Polygon_Box_Left = left_mr
        Polygon_Top = Polygon_Top + Polygon_Box_hgt + 30

        e.Graphics.DrawString("TRUEDEK Stresses", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)


        Main.Ref(0).swt = False
        Main.Ref(1).swt = False
        Main.Ref(2).swt = True


        Polygon_Box_Left = left_mr
        Polygon_Top = Polygon_Top + Polygon_Box_hgt + 30

        e.Graphics.DrawString("Deflections", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)
        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")

        e.HasMorePages = True
        ' Marks the next PrintPage call as the composite page.
        composite_next = True
        Exit Sub
composite_page:
        composite_next = False
        Main.Ref(3).swt = False
        stringformat.Alignment = StringAlignment.Near
        e.Graphics.DrawString("Composite Design", bandfont1, normalfontBrush, left_mr, top_mr + 20, stringformat)

        Call Compresults(e.Graphics, top_mr + 40, left_mr, "P", e.MarginBounds.Right)

        Polygon_Top = top_mr + (right_mr - left_mr) / 2
        ' The composite page draws only the Design Actions graph, not the stresses or deflections.
        Main.Ref(0).swt = True
        Main.Ref(1).swt = False
        Main.Ref(2).swt = False

        Polygon_Box_Left = left_mr
        Polygon_Top = top_mr + 330
        Polygon_Box_hgt = (right_mr - left_mr) / 3.5

        e.Graphics.DrawString("Design Actions", bandfont, normalfontBrush, Polygon_Box_Left, Polygon_Top, stringformat1)
        e.Graphics.DrawRectangle(mypen, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt)

        Call formgraphresults(e.Graphics, Polygon_Box_Left, Polygon_Top, right_mr - left_mr, Polygon_Box_hgt, "P")
        e.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Draws page furniture around the margin box: program and organisation lines right-aligned
    ''' above the top margin at mt - 36 and mt - 24, the date and page number right-aligned below
    ''' the bottom margin at mb + 12 and mb + 24, and the project name left-aligned at mt - 24.
    ''' </summary>
    Public Sub headers(ByVal g As Graphics, ByVal mr As Single, ByVal ml As Single, ByVal mt As Single, ByVal mb As Single, ByVal pn As Integer)

        Dim myBrush As New SolidBrush(Color.Black)
        Dim StringFormat As New StringFormat()
        Dim mycharacters As String

        mycharacters = "Deck Design Consultants"

        Dim normalfont As New Font("Arial", 8)
        StringFormat.Alignment = StringAlignment.Far

        g.DrawString("TRUEDEK 0.1b", normalfont, myBrush, mr, mt - 36, StringFormat)
        g.DrawString(mycharacters, normalfont, myBrush, mr, mt - 24, StringFormat)
        ' Today is the current system date, so the printout shows the day it was printed, in the
        ' local short date format.
        g.DrawString(Today, normalfont, myBrush, mr, mb + 12, StringFormat)
        g.DrawString("Page " & Format(pn, "0"), normalfont, myBrush, mr, mb + 24, StringFormat)
        ' Project name
        StringFormat.Alignment = StringAlignment.Center
        Dim header_font As New Font("Arial", 12, FontStyle.Bold)

        StringFormat.Alignment = StringAlignment.Near
        g.DrawString(TXT_PRJNAME.Text, header_font, myBrush, ml, mt - 24, StringFormat)

    End Sub


    ''' <summary>
    ''' Standard print path: QA is cleared first and reinforcement inputs and strength are
    ''' refreshed, so the printed values match the controls; Initializeprint receives 1 here and 2
    ''' from Button2.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Main.QA = False
        Call reo_update()
        Call Composite.Strength()
        Call Initializeprint(1)


    End Sub

    ''' <summary>
    ''' Shows a hand cursor while the pointer is strictly inside any of Ref(0) to Ref(5); a point
    ''' exactly on an edge does not count.
    ''' </summary>
    Private Sub Picture_Results_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Picture_Results.MouseMove


        Dim Mousex, MouseY As Single

        Mousex = e.Location.X
        MouseY = e.Location.Y

        Dim ddl As Boolean = False
        Dim i As Integer
        For i = 0 To 5
            If Mousex > Main.Ref(i).x And Mousex < Main.Ref(i).x + Main.Ref(i).width And MouseY > Main.Ref(i).y And MouseY < Main.Ref(i).y + Main.Ref(i).height Then
                ddl = True

            End If
        Next


        If ddl Then
            Cursor.Current = Cursors.Hand
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Passes the picture box's full size so the graphs scale to the control.
    ''' </summary>
    Private Sub Picture_Results_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Picture_Results.Paint

        Dim Width As Single = Picture_Results.Width
        Dim Height As Single = Picture_Results.Height

        Call formgraphresults(e.Graphics, 0, 0, Width, Height, "S")

    End Sub


    ''' <summary>
    ''' Result selector: the rectangles are tested in the order 0, 1, 2, 5, 3, 4, so where they
    ''' overlap a later hit overrides an earlier one. Refresh at the end repaints with the new
    ''' flags.
    ''' </summary>
    Private Sub Picture_Results_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Picture_Results.MouseClick

        Dim Mousex, MouseY As Single

        Mousex = e.Location.X
        MouseY = e.Location.Y

        Dim Width As Single
        Dim Height As Single

        ' Ref(0), Ref(1) and Ref(2) act as one exclusive choice, and each also clears Ref(5).
        If Mousex < Main.Ref(0).x + Main.Ref(0).width And Mousex > Main.Ref(0).x And MouseY < Main.Ref(0).y + Main.Ref(0).height And MouseY > Main.Ref(0).y Then
            Main.Ref(0).swt = True
            Width = Picture_Results.Width
            Height = Picture_Results.Height
            Main.Ref(1).swt = False
            Main.Ref(2).swt = False
            Main.Ref(5).swt = False
        End If


        If Mousex < Main.Ref(1).x + Main.Ref(1).width And Mousex > Main.Ref(1).x And MouseY < Main.Ref(1).y + Main.Ref(1).height And MouseY > Main.Ref(1).y Then
            Main.Ref(1).swt = True
            Width = Picture_Results.Width
            Height = Picture_Results.Height
            Main.Ref(0).swt = False
            Main.Ref(2).swt = False
            Main.Ref(5).swt = False
        End If

        If Mousex < Main.Ref(2).x + Main.Ref(2).width And Mousex > Main.Ref(2).x And MouseY < Main.Ref(2).y + Main.Ref(2).height And MouseY > Main.Ref(2).y Then
            Main.Ref(2).swt = True
            Width = Picture_Results.Width
            Height = Picture_Results.Height
            Main.Ref(0).swt = False
            Main.Ref(1).swt = False
            Main.Ref(5).swt = False
        End If


        ' Ref(5) can be chosen only while Ref(4) is on; otherwise the click falls back to
        ' selecting Ref(2).
        If Mousex < Main.Ref(5).x + Main.Ref(5).width And Mousex > Main.Ref(5).x And MouseY < Main.Ref(5).y + Main.Ref(5).height And MouseY > Main.Ref(5).y Then

            If Main.Ref(4).swt = True Then
                Main.Ref(5).swt = True
                Width = Picture_Results.Width
                Height = Picture_Results.Height
                Main.Ref(0).swt = False
                Main.Ref(1).swt = False
                Main.Ref(2).swt = False
            Else
                Main.Ref(5).swt = False
                Width = Picture_Results.Width
                Height = Picture_Results.Height
                Main.Ref(0).swt = False
                Main.Ref(1).swt = False
                Main.Ref(2).swt = True

            End If

        End If

        ' Choosing Ref(3) turns off Ref(4), and if Ref(5) was showing it moves the selection to
        ' Ref(0), since Ref(5) needs Ref(4) on.
        If Mousex < Main.Ref(3).x + Main.Ref(3).width And Mousex > Main.Ref(3).x And MouseY < Main.Ref(3).y + Main.Ref(3).height And MouseY > Main.Ref(3).y Then
            Main.Ref(3).swt = True
            Width = Picture_Results.Width
            Height = Picture_Results.Height

            Main.Ref(4).swt = False
            If Main.Ref(5).swt = True Then
                Main.Ref(5).swt = False
                Main.Ref(0).swt = True
            End If
        End If


        ' Ref(4) and Ref(3) are exclusive modes; choosing Ref(4) leaves the graph choice
        ' unchanged.
        If Mousex < Main.Ref(4).x + Main.Ref(4).width And Mousex > Main.Ref(4).x And MouseY < Main.Ref(4).y + Main.Ref(4).height And MouseY > Main.Ref(4).y Then
            Main.Ref(4).swt = True
            Width = Picture_Results.Width
            Height = Picture_Results.Height
            Main.Ref(3).swt = False

        End If

        Picture_Results.Refresh()
    End Sub

    Private Sub TabPage4_Click(sender As Object, e As System.EventArgs) Handles TabPage4.Click
        Call Composite.Strength()

    End Sub

    Private Sub PictureBox2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        ' Right edge fixed at 1000 for the screen view; printing passes the page's right margin
        ' instead.
        Call Compresults(e.Graphics, 0, 5, "S", 1000)
    End Sub

    ''' <summary>
    ''' Load boxes store their value and rerun designloads only; section values are not recomputed.
    ''' </summary>
    Private Sub Txt_Q_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Q.LostFocus
        Main.slab.Q = Val(Txt_Q.Text)
        Call designloads()
    End Sub

    Private Sub Txt_Qc_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Qc.LostFocus
        Main.slab.Q_s3 = Val(Txt_Qc.Text)
        Call designloads()
    End Sub

    Private Sub Txt_Gs_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Gs.LostFocus
        Main.slab.G = Val(Txt_Gs.Text)
        Call designloads()
    End Sub

    ''' <summary>
    ''' Recomputes the section before the strength step so it uses current inputs.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        Call Trueini()
        Call Strength()

    End Sub

    ''' <summary>
    ''' The three span radio handlers are identical. A radio change raises CheckedChanged on both
    ''' the button being unchecked and the one being checked, so this runs twice with the same
    ''' result. Type 0 hides the negative reinforcement group, 2 shows only the left side and 1
    ''' shows both. Loads are not recomputed here.
    ''' </summary>
    Private Sub RB_span_in_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_span_in.CheckedChanged
        If RB_span_ext.Checked = True Then
            Main.slab.span_type = 2
        End If
        If RB_span_in.Checked = True Then
            Main.slab.span_type = 1
        End If
        If RB_span_sim.Checked = True Then
            Main.slab.span_type = 0
        End If

        If Main.slab.span_type = 0 Then
            GRPnegreo.Visible = False

        ElseIf Main.slab.span_type = 2 Then
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = False
        Else
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = True
        End If
        Me.Refresh()
    End Sub

    Private Sub RB_span_sim_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_span_sim.CheckedChanged
        If RB_span_ext.Checked = True Then
            Main.slab.span_type = 2
        End If
        If RB_span_in.Checked = True Then
            Main.slab.span_type = 1
        End If
        If RB_span_sim.Checked = True Then
            Main.slab.span_type = 0
        End If


        If Main.slab.span_type = 0 Then
            GRPnegreo.Visible = False

        ElseIf Main.slab.span_type = 2 Then
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = False
        Else
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = True
        End If
        Me.Refresh()
    End Sub

    Private Sub RB_span_ext_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_span_ext.CheckedChanged
        If RB_span_ext.Checked = True Then
            Main.slab.span_type = 2
        End If
        If RB_span_in.Checked = True Then
            Main.slab.span_type = 1
        End If
        If RB_span_sim.Checked = True Then
            Main.slab.span_type = 0
        End If
        If Main.slab.span_type = 0 Then
            GRPnegreo.Visible = False

        ElseIf Main.slab.span_type = 2 Then
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = False
        Else
            GRPnegreo.Visible = True
            Grp_left.Visible = True
            Grp_rght.Visible = True
        End If
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Trueini maps the chosen index into Main.no_props.
    ''' </summary>
    Private Sub Cmb_props_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_props.SelectedIndexChanged
        Trueini()
    End Sub

    Private Sub TabPage1_LostFocus(sender As Object, e As System.EventArgs) Handles TabPage1.LostFocus
        Trueini()
    End Sub

    ''' <summary>
    ''' Caps the slab depth box at 500, or 300 for types 3, 4, 5 and 9, and raises negatives to 0.
    ''' Each write fires this box's TextChanged again, and the second pass finds nothing to change.
    ''' </summary>
    Sub slab_update()

        If Val(Txt_slab_d.Text) > 500 Then Txt_slab_d.Text = "500"
        If Main.prob.Type = 3 Or Main.prob.Type = 4 Or Main.prob.Type = 5 Or Main.prob.Type = 9 Then
            If Val(Txt_slab_d.Text) > 300 Then Txt_slab_d.Text = "300"
        End If
        If Val(Txt_slab_d.Text) < 0 Then Txt_slab_d.Text = "0"

    End Sub

    ''' <summary>
    ''' Copies reinforcement, exposure, time and crack control selections into Main, then reruns
    ''' designloads and refreshes the weight and depth labels. It runs from many handlers and from
    ''' Trueini, so its mappings must stay in step with the combo item order.
    ''' </summary>
    Sub reo_update()


        ' "None" sets the bar d to 0 and clears the fire label; otherwise, when a fire rating is
        ' chosen, r_st comes from R_st using the rating text and d_c minus the cover depth.
        If CMB_P_Reo.Text = "None" Then
            Main.reinf(1).d = 0
            Label44.Text = ""
        Else
            Main.reinf(1).d = Val(CMB_P_Reo.Text)
            If Combo_FLR.Text <> "" Then
                Main.reinf(1).r_st = R_st(Combo_FLR.Text, Main.slab.d_c - Main.reinf(1).y_r)
                ' The "%" in a .NET custom format multiplies by 100, so an r_st of 0.75 shows as
                ' "75 %".
                Label44.Text = Format(Main.reinf(1).r_st, "0 %") & " effective in fire"
            End If

        End If

        ' Val of "None" is 0, so this unconditional reassignment agrees with the branch above.
        Main.reinf(1).d = Val(CMB_P_Reo.Text)
        Main.reinf(1).s = Val(TXT_P_reospc.Text)
        Main.reinf(1).y_r = Val(txt_P_reod.Text)

        If CMB_N_reo_l.Text = "None" Then
            Main.reinf(2).d = 0
        Else
            Main.reinf(2).d = Val(CMB_N_reo_l.Text)
        End If

        Main.reinf(2).s = Val(txt_N_l_reospc.Text)
        ' Both negative sides read their depth from the same txt_N_reod box.
        Main.reinf(2).y_r = Val(txt_N_reod.Text)

        Main.reinf(2).curt = Val(TXT_curtail_L.Text)

        If CMB_N_reo_R.Text = "None" Then
            Main.reinf(3).d = 0
        Else
            Main.reinf(3).d = Val(CMB_N_reo_R.Text)
        End If

        Main.reinf(3).s = Val(txt_N_r_reospc.Text)
        Main.reinf(3).y_r = Val(txt_N_reod.Text)
        Main.reinf(3).curt = Val(TXT_curtail_R.Text)

        ' Exposure index to k_4: 3 gives 0.5, 2 gives 0.6, 1 gives 0.65, and 0 or no selection
        ' gives 0.7.
        If Cmb_env.SelectedIndex = 3 Then
            Main.k_4 = 0.5
        ElseIf Cmb_env.SelectedIndex = 2 Then
            Main.k_4 = 0.6
        ElseIf Cmb_env.SelectedIndex = 1 Then
            Main.k_4 = 0.65
        Else
            Main.k_4 = 0.7
        End If

        ' Index to t_l: 0 gives 1, 1 gives 3, 2 gives 10, 3 gives 14, 4 gives 21, and any other
        ' index gives 28.
        If CMB_TL.SelectedIndex = 0 Then
            Main.t_l = 1
        ElseIf CMB_TL.SelectedIndex = 1 Then
            Main.t_l = 3
        ElseIf CMB_TL.SelectedIndex = 2 Then
            Main.t_l = 10
        ElseIf CMB_TL.SelectedIndex = 3 Then
            Main.t_l = 14
        ElseIf CMB_TL.SelectedIndex = 4 Then
            Main.t_l = 21
        Else
            Main.t_l = 28
        End If

        ' Index to t_c: 0 to 7 give 1, 3, 10, 30, 100, 365, 1095 and 3650; any other index gives
        ' 10950.
        If cmb_tc.SelectedIndex = 0 Then
            Main.t_c = 1
        ElseIf cmb_tc.SelectedIndex = 1 Then
            Main.t_c = 3
        ElseIf cmb_tc.SelectedIndex = 2 Then
            Main.t_c = 10
        ElseIf cmb_tc.SelectedIndex = 3 Then
            Main.t_c = 30
        ElseIf cmb_tc.SelectedIndex = 4 Then
            Main.t_c = 100
        ElseIf cmb_tc.SelectedIndex = 5 Then
            Main.t_c = 365
        ElseIf cmb_tc.SelectedIndex = 6 Then
            Main.t_c = 1095
        ElseIf cmb_tc.SelectedIndex = 7 Then
            Main.t_c = 3650
        Else
            Main.t_c = 10950
        End If

        ' Indices 0 and 1 give deg_cc 0 and 1; anything else, including no selection, gives 2.
        If cmb_crctl.SelectedIndex = 0 Then
            Main.slab.deg_cc = 0
        ElseIf cmb_crctl.SelectedIndex = 1 Then
            Main.slab.deg_cc = 1
        Else
            Main.slab.deg_cc = 2
        End If

        ' Exposure class: index 0 gives loc_cc 0, indices 1 and 2 give 1, and all others give 2.
        If Cmb_exp.SelectedIndex = 0 Then
            Main.slab.loc_cc = 0
        ElseIf Cmb_exp.SelectedIndex = 1 Or Cmb_exp.SelectedIndex = 2 Then
            Main.slab.loc_cc = 1
        Else
            Main.slab.loc_cc = 2
        End If

        Call designloads()


        Label41.Text = "Deck Weight = " & Format(Main.prob.g_sw, "0.00") & " kPa"

        ' Same label formulas as at the end of Trueini, so either path leaves the labels current.
        Label19.Text = "Effective Depth = " & Format((Main.slab.wsp - Main.prob.g_sw) / (Main.g * compo.roe / (1000 * 1000000)) / 1000, "0.0") & " mm/m"
        If Main.slab.wsv > 0 Then
            Label40.Text = "Eff. Void Depth = " & Format(Main.slab.wsv / (Main.g * compo.roe / (1000 * 1000000)) / 1000, "0.0") & " mm/m"
        Else
            Label40.Text = ""


        End If
    End Sub
    ''' <summary>
    ''' Lists CMB_N_reo_l as well, and that combo has its own handler below, so a change there runs
    ''' reo_update twice.
    ''' </summary>
    Private Sub CMB_P_Reo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CMB_P_Reo.SelectedIndexChanged, CMB_N_reo_l.SelectedIndexChanged
        Call reo_update()

    End Sub

    Private Sub txt_P_reod_LostFocus(sender As Object, e As System.EventArgs) Handles txt_P_reod.LostFocus
        Call reo_update()
    End Sub

    Private Sub txt_N_reod_LostFocus(sender As Object, e As System.EventArgs) Handles txt_N_reod.LostFocus
        Call reo_update()
    End Sub

    Private Sub TXT_P_reospc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TXT_P_reospc.SelectedIndexChanged
        Call reo_update()

    End Sub

    Private Sub txt_N_l_reospc_LostFocus(sender As Object, e As System.EventArgs) Handles txt_N_l_reospc.LostFocus
        Call reo_update()
    End Sub

    Private Sub txt_N_l_reospc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_N_l_reospc.TextChanged

    End Sub

    ''' <summary>
    ''' Every tab switch runs the full chain, ending with Composite.Strength, so a results tab opens
    ''' on current inputs.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Call Trueini()
        Call designloads()
        Call reo_update()
        Call Composite.Strength()


    End Sub

    Private Sub Cmb_env_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Label32_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs on every edit, so the depth caps apply while typing, before the LostFocus clamps.
    ''' </summary>
    Private Sub Txt_slab_d_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt_slab_d.TextChanged
        slab_update()
    End Sub

    Private Sub CMB_N_reo_R_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CMB_N_reo_R.SelectedIndexChanged
        Call reo_update()
    End Sub

    Private Sub CMB_N_reo_l_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CMB_N_reo_l.SelectedIndexChanged
        Call reo_update()
    End Sub

    Private Sub Grp_rght_Enter(sender As System.Object, e As System.EventArgs) Handles Grp_rght.Enter

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' QA print path: inputs are refreshed and strength recomputed before Main.QA is set and
    ''' Initializeprint(2) starts the job.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Call reo_update()
        Call Composite.Strength()
        Main.QA = True

        Call Initializeprint(2)
    End Sub

    Private Sub Label19_Click(sender As System.Object, e As System.EventArgs) Handles Label19.Click

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PictureBox4.Image = ScaleImage(My.Resources.Type1trim, PictureBox4.Height, PictureBox4.Width)

        Call Trueini()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PictureBox4.Image = ScaleImage(My.Resources.Type2trim, PictureBox4.Height, PictureBox4.Width)

        Call Trueini()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PictureBox4.Image = ScaleImage(My.Resources.Type3trim, PictureBox4.Height, PictureBox4.Width)

        Call Trueini()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PictureBox4.Image = ScaleImage(My.Resources.Type4trim, PictureBox4.Height, PictureBox4.Width)

        Call Trueini()
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Call Trueini()
        PictureBox4.Image = ScaleImage(My.Resources.Type5trim, PictureBox4.Height, PictureBox4.Width)

    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PictureBox4.Image = ScaleImage(My.Resources.Type6trim, PictureBox4.Height, PictureBox4.Width)

        Call Trueini()
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Call Trueini()
        PictureBox4.Image = ScaleImage(My.Resources.Type7trim, PictureBox4.Height, PictureBox4.Width)

    End Sub


    Private Sub Combo_FLR_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_FLR.SelectedIndexChanged
        Call reo_update()

    End Sub

    ''' <summary>
    ''' Stores the depth on each edit; reo_update reads the same box again.
    ''' </summary>
    Private Sub txt_P_reod_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_P_reod.TextChanged
        Main.reinf(1).y_r = Val(txt_P_reod.Text)
        reo_update()
    End Sub
    ''' <summary>
    ''' Fits the image inside the target box while keeping its proportions: height first, then width
    ''' if that overflows. Example: a 400 × 200 image into height 100 and width 150 first gives
    ''' width 200, which exceeds 150, so the result is 150 × 75. The Double results are rounded when
    ''' assigned to Integer.
    ''' </summary>
    Public Function ScaleImage(ByVal OldImage As Image, ByVal TargetHeight As Integer, ByVal TargetWidth As Integer) As Image

        Dim Ratio As Double
        Dim NewHeight As Integer
        Dim NewWidth As Integer
        NewHeight = TargetHeight
        NewWidth = (NewHeight / OldImage.Height) * OldImage.Width
        If NewWidth > TargetWidth Then
            NewWidth = TargetWidth
            NewHeight = (NewWidth / OldImage.Width) * OldImage.Height
        End If
        Dim NewImage As Image
        NewImage = New Bitmap(OldImage, NewWidth, NewHeight)
        Return NewImage
    End Function

    Private Sub Combo_type_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_type.SelectedIndexChanged
        ' All profile controls are re-enabled first so a previous type 9 choice, which disables
        ' them, does not carry over.
        Chk_lost.Enabled = True
        txt_turedek.Enabled = True
        txt_bpt.Enabled = True
        txt_tpt.Enabled = True
        txt_wpt.Enabled = True

        If Combo_type.SelectedIndex = 0 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type1trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 1
            Txt_space.Text = 250
            Label42.Text = "Truss-solid/Truss-solid"
        ElseIf Combo_type.SelectedIndex = 1 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type2trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 2
            Label42.Text = "Truss-voided/Truss-voided"
        ElseIf Combo_type.SelectedIndex = 2 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type5trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 3
            Label42.Text = "Truss-solid/Infill-solid"
        ElseIf Combo_type.SelectedIndex = 3 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type6trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 4
            Label42.Text = "Truss-voided/Infill-solid"
        ElseIf Combo_type.SelectedIndex = 4 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type7trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 5
            Label42.Text = "Truss-voided/Infill-voided"
        ElseIf Combo_type.SelectedIndex = 5 Then
            PictureBox4.Image = ScaleImage(My.Resources.Type8trim, PictureBox4.Height, PictureBox4.Width)
            Main.prob.Type = 9
            Label42.Text = "PremierDek"
            ' Type 9 locks the profile controls and forces the bottom plate to 1.0 with Chk_lost
            ' checked; changing Chk_lost raises its handler, which itself runs Trueini and
            ' designloads.
            Chk_lost.Checked = True
            Chk_lost.Enabled = False
            txt_turedek.Enabled = False
            txt_bpt.Enabled = False
            txt_tpt.Enabled = False
            txt_wpt.Enabled = False
            txt_bpt.Text = "1.0"
            Chk_lost.Checked = True
        End If
        ' slab_update runs before Trueini so the depth caps for the new type apply first.
        Call slab_update()
        Call Trueini()
        Call designloads()

    End Sub

    ''' <summary>
    ''' Online version check: enables TLS 1.2 for the request, downloads a text file and compares
    ''' the number Val reads from its ninth character onward (Mid is 1-based) with Main.versiontxt.
    ''' A mismatch or any exception, network failures included, sets a warning message and title and
    ''' shows the notice text on Form3; the program continues either way.
    ''' </summary>
    Private Sub Scrape()
        ServicePointManager.Expect100Continue = True
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Try

            Me.Text = "TRUEDEK"

            Dim url As String = "https://updates.example/TDK.txt"

            Dim client As New System.Net.WebClient
            Dim myStreamReader As New StreamReader(client.OpenRead(url))

            Main.Webversion = myStreamReader.ReadToEnd()

            Form3.TextBox3.Text = Main.Webversion

            If Val(Mid(Main.Webversion, 9)) <> Val(Main.versiontxt) Then
                MsgBox("Off-line or Current Version of Software Expired", MsgBoxStyle.Information, "TRUEDEK")

                Me.Text = "TRUEDEK - Off-line or Current Version of Software Expired"
                Form3.TextBox3.Text = "TRUEDEK - Off-line or Current Version of Software Expired"
                Form3.TextBox3.Visible = True
            Else
                Me.Text = "TRUEDEK"
                Form3.TextBox3.Visible = False

            End If

        Catch e As Exception
            MsgBox("Off-line Current Version of Software may have expired", MsgBoxStyle.Information, "TRUEDEK")

            Me.Text = "TRUEDEK - Off-line"
            Form3.TextBox3.Text = "TRUEDEK - Off-line" & " (" & e.Message & ")"
            Form3.TextBox3.Visible = True

            ' With a format string as first argument, Console.WriteLine treats the message as the
            ' format and "Error" as an unused argument, so only the message is printed.
            Console.WriteLine(e.Message, "Error")
        End Try

    End Sub



    ''' <summary>
    ''' Stores the checkbox as 1 or 0 in the shared lost value and recomputes.
    ''' </summary>
    Private Sub Chk_lost_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_lost.CheckedChanged
        If Chk_lost.Checked Then
            lost = 1
        Else
            lost = 0
        End If
        Call Trueini()
        Call designloads()
    End Sub

    Private Sub FileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FileToolStripMenuItem.Click
    End Sub


    ''' <summary>
    ''' Reads a saved input file through file number 2, which read_Data reads from. A cancelled
    ''' dialog exits early, and any error during reading shows one message and closes the file.
    ''' After a good read the first tab is selected and the form repainted.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        Dim o_dialog As OpenFileDialog
        o_dialog = New OpenFileDialog
        Dim cancel_flag As Integer
        o_dialog.DefaultExt = ".tuk"
        o_dialog.Filter = "TRUEDEK files (*.tuk)|*.tuk|All Files (*.*)|*.*"
        cancel_flag = o_dialog.ShowDialog

        If cancel_flag = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' Taken after the dialog closes, so it reflects any change the dialog made to the process
        ' current directory.
        savedir = CurDir()

        Dim filename As String

        filename = o_dialog.FileName
        On Error GoTo err_msg

        FileOpen(2, filename, OpenMode.Input)
        read_Data()
        FileClose(2)
        TabControl1.SelectedIndex = 0
        Me.Refresh()

        Exit Sub
err_msg:
        MsgBox("Error in Reading Data File", MsgBoxStyle.OkOnly)
        FileClose(2)

    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        save()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub

    ''' <summary>
    ''' End stops the program at once, without the normal form closing sequence.
    ''' </summary>
    Private Sub EXITToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EXITToolStripMenuItem.Click
        End


    End Sub

    ''' <summary>
    ''' Shows the default Form3 instance without blocking, unlike the modal instance created at
    ''' startup.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        Form3.Show()

    End Sub

    Private Sub Txt_Span_TextChanged(sender As Object, e As System.EventArgs) Handles Txt_Span.TextChanged

    End Sub

    Private Sub Combo_fc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo_fc.SelectedIndexChanged

    End Sub

    Private Sub Txt_Gs_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt_Gs.TextChanged

    End Sub
End Class
