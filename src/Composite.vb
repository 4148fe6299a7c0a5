''' <summary>
''' Computes a composite slab's moment capacities, the concrete capacity V_uc, the negative-moment
''' capacities of bar layers 2 and 3, gross and cracked section stiffnesses, and moment and stress
''' diagrams for a construction stage and a composite stage. All results go into the module-level
''' slab, reinf, momcht and stresscht structures. Strength drives the sequence: reodef fills reinf,
''' Strength derives the capacities, and it then calls Stiffness_neg for layers 2 and 3, Stiffness,
''' stress and crack_control in that order. stress relies on slab.ku, slab.M_nluo, slab.M_nruo,
''' slab.I_x.s and n_sc being set by those earlier steps. Strength's second pass reads mps_f, which
''' stress sets only at the end of Strength, so that pass uses whatever value mps_f held when
''' Strength began.
''' </summary>
Module Composite
    ''' <summary>
    ''' Produces slab.M_u with the full deck stress, slab.M_uo with the deck stress reduced by
    ''' mps_f, and slab.ku and V_uc. It also produces the layer 2 and 3 capacities with their depth
    ''' ratios, and M_uf with psi. reinf must already hold bar diameters and spacings for reodef to
    ''' size layers 1 to 3.
    ''' </summary>
    Sub Strength()
        Dim fc_factor As Single = 0.8
        Dim phi As Single = 0.9
        'Moment capacity
        layreo = 2
        reodef(2, "ult")
        Dim f_c, f_t, alpha2_c, d_c As Single
        Dim tens_need As Single
        ' f_t keeps the full slab.f_c and is used for V_uc and the bar-layer capacities. f_c is
        ' reduced by fc_factor and feeds the positive-moment compression block.
        f_t = slab.f_c
        f_c = fc_factor * slab.f_c
        tens_need = 0.85 * f_c * 1000 * (slab.d_c - prob.d)
        Dim F, Ac, C_ex, depth, a, kud, k_u, Mn, M, phiM, x_i_n, d_req As Single
        Dim E_lc, E_ls, E_rc, E_rs As Single
        'Central Span
        For st1 = 0 To 1
            'Soffit Tension
            x_i_n = 0
            phiM = 0
            d_req = 0
            For j = 0 To 1
                ' Layer 0 (the deck) takes 0.7·fy and layer 1 takes 0.85·fy in both passes. Only
                ' on the second pass is mps_f subtracted from the deck stress, clamped at zero so
                ' a large mps_f removes the deck force instead of making it negative. Ticking
                ' Form1.Chk_lost sets the deck force to zero in both passes and records that in
                ' lost.
                If j = 0 And st1 = 1 Then
                    'For loss in prestress
                    If j = 0 Then
                        M = 0.7 * reinf(j).fy - mps_f
                        If Form1.Chk_lost.Checked Then
                            M = 0
                            lost = 1
                        Else
                            lost = 0
                        End If
                        If M < 0 Then M = 0
                    Else
                        M = 0.85 * reinf(j).fy - mps_f
                        If M < 0 Then M = 0
                    End If
                Else
                    'for non lost proir, all stress will be used. tensless slab
                    If j = 0 Then
                        M = 0.7 * reinf(j).fy
                        If Form1.Chk_lost.Checked Then
                            M = 0
                            lost = 1
                        Else
                            lost = 0
                        End If
                    Else
                        M = 0.85 * reinf(j).fy
                    End If
                End If
                ' x_i_n sums force times depth, phiM sums factored forces and d_req sums areas,
                ' which are reused later for V_uc. For forces of 300 at depth 120 and 100 at depth
                ' 80, Ac becomes (36000 + 8000)/400 = 110, the depth of the tension resultant.
                x_i_n = x_i_n + reinf(j).A * reinf(j).y_r * phi * M
                phiM = phiM + reinf(j).A * phi * M
                d_req = d_req + reinf(j).A
            Next
            ' With no tensile force, Ac is set to 0 to avoid dividing by zero, and every later
            ' product with F is zero as well.
            If phiM = 0 Then
                Ac = 0
            Else
                Ac = x_i_n / phiM
            End If
            F = phiM
            alpha2_c = alpha2(f_c)
            ' Depth of the equivalent rectangular compression block needed to balance F.
            d_c = F / alpha2(slab.f_c) / f_c / 1000 / gamma(slab.f_c)
            ' When the block is deeper than the solid depth slab.d_c − prob.d, the excess force
            ' C_ex is carried lower down. The block depth is then rebuilt as the solid depth plus
            ' an extra depth a.
            If d_c > slab.d_c - prob.d Then
                C_ex = F - (slab.d_c - prob.d) * alpha2(slab.f_c) * f_c * 1000 * gamma(slab.f_c)
                ' For prob.Type 2 the width below the solid depth changes linearly with depth. a
                ' therefore comes from the quadratic a_si·x² + y1_s·x + moment = 0, where y1_s is
                ' the starting width 1000 − 4·Vd_o and a_si is its rate of change.
                If prob.Type = 2 Then
                    Dim y1_s, a_si, moment As Single
                    y1_s = 1000 - (prob.Vd_o * 4)
                    a_si = -prob.Vd_a * 4 / prob.d
                    moment = (-C_ex) / alpha2(slab.f_c) / f_c / gamma(slab.f_c)
                    Dim x1, x2 As Single
                    x1 = (-y1_s + Math.Sqrt((y1_s ^ 2) - (4 * a_si * moment))) / 2 / a_si
                    x2 = (-y1_s - Math.Sqrt((y1_s ^ 2) - (4 * a_si * moment))) / 2 / a_si
                    ' The smaller positive root under 0.8·prob.d is taken. A negative discriminant
                    ' makes both roots NaN, and a zero Vd_a makes a_si zero, giving NaN and
                    ' infinite roots. In either case every comparison fails, the warning shows and
                    ' a is capped at 0.8·prob.d.
                    If x1 > 0 And x2 > x1 And x1 < 0.8 * prob.d Then
                        a = x1
                    ElseIf x2 > 0 And x1 > x2 And x2 < 0.8 * prob.d Then
                        a = x2
                    Else
                        MsgBox("Insufficent concrete strength", MsgBoxStyle.Information, "Warning")
                        a = 0.8 * prob.d
                    End If
                    d_c = a + (slab.d_c - prob.d)
                Else
                    ' Other types keep the full width below the solid depth, so the excess simply
                    ' extends the rectangular block.
                    a = C_ex / alpha2(f_c) / f_c / gamma(f_c) / 1000
                    d_c = a + (slab.d_c - prob.d)
                End If
            End If
            ' Lever arm between the tension resultant at depth Ac and the centre of the stress
            ' block, which sits gamma·d_c/2 below the top. F·kud is the moment capacity.
            kud = Ac - gamma(f_c) * d_c / 2
            k_u = d_c / slab.d_c
            If st1 = 0 Then
                slab.M_u = F * kud
            Else
                slab.M_uo = F * kud
            End If
        Next
        ' k_u is the value left from the second pass, so slab.ku reflects the mps_f-reduced deck
        ' stress. Stiffness and stress both read it.
        slab.ku = k_u
        'Concrete
        Dim b_s, bw As Single
        ' Uses the deck depth and d_req, the layer 0 and 1 area total from the second pass. For
        ' depth 120, b_s = 1.1·(1.6 − 0.12) = 1.628, above the 0.8 floor. f_c1 is the cube root of
        ' f_t capped at 4, so f_t 32 gives about 3.17.
        depth = reinf(0).y_r
        bw = 1000
        b_s = Math.Max(1.1 * (1.6 - depth / 1000), 0.8)
        Dim k_V, k_h, f_c1, min_Vc As Single
        k_V = 1
        k_h = 1
        f_c1 = Math.Min(4, f_t ^ (1 / 3))
        Dim k_cr As Single = 0.7
        min_Vc = k_cr * b_s * k_V * k_h * depth * f_c1 * (d_req / bw / depth) ^ (1 / 3) * bw
        slab.V_uc = min_Vc
        'slab soffit
        Dim Jd As Single
        ' Layers 2, 3 and then 1 follow the same steps: force F = A·500, block depth C over width
        ' Jd, lever arm aa from the layer to the block centre, and depth ratio kud. The factor
        ' 1.19 − 13·kud/12 is clamped to 0.6 to 0.8. For example, kud 0.3 gives 0.865, which is
        ' clamped to 0.8, while kud 0.5 gives about 0.648, which is kept.
        Jd = 1000
        d_req = reinf(2).y_r
        F = reinf(2).A * 500
        Dim C, aa As Single
        C = F / alpha2(f_t) / f_t / Jd / gamma(f_t)
        aa = slab.d_c - d_req - gamma(f_t) * C / 2
        kud = C / (slab.d_c - d_req)
        If 1.19 - 13 * kud / 12 < 0.6 Then
            k_cr = 0.6
        ElseIf 1.19 - 13 * kud / 12 > 0.8 Then
            k_cr = 0.8
        Else
            k_cr = 1.19 - 13 * kud / 12
        End If
        Mn = k_cr * F * aa
        ' M_nluo later caps the left end moment in stress.
        slab.M_nluo = Mn
        slab.knlu = kud

        ' Layer 3 repeats the layer 2 steps, and its results go to M_nruo and knru, the cap on the
        ' right end moment.
        d_req = reinf(3).y_r
        F = reinf(3).A * 500
        C = F / alpha2(f_t) / f_t / Jd / gamma(f_t)
        aa = slab.d_c - d_req - gamma(f_t) * C / 2
        kud = C / (slab.d_c - d_req)
        If 1.19 - 13 * kud / 12 < 0.6 Then
            k_cr = 0.6
        ElseIf 1.19 - 13 * kud / 12 > 0.8 Then
            k_cr = 0.8
        Else
            k_cr = 1.19 - 13 * kud / 12
        End If
        Mn = k_cr * F * aa
        slab.M_nruo = Mn
        slab.knru = kud

        'prestress reinforement
        d_req = slab.d_c - reinf(1).y_r
        ' d_req was set so that slab.d_c − d_req equals reinf(1).y_r, and the force is scaled by
        ' r_st. The clamped factor itself is kept in slab.psi.
        F = reinf(1).A * 500 * reinf(1).r_st
        C = F / alpha2(f_t) / f_t / Jd / gamma(f_t)
        aa = slab.d_c - d_req - gamma(f_t) * C / 2
        kud = C / (slab.d_c - d_req)
        If 1.19 - 13 * kud / 12 < 0.6 Then
            k_cr = 0.6
        ElseIf 1.19 - 13 * kud / 12 > 0.8 Then
            k_cr = 0.8
        Else
            k_cr = 1.19 - 13 * kud / 12
        End If
        slab.M_uf = k_cr * F * aa
        slab.psi = k_cr

        ' Layer 2 results go to slab.I_xln.* and layer 3 results to slab.I_xrn.*. Both calls use
        ' 32 as the acting moment and return M_cr and I_ef through their ByRef arguments.
        Stiffness_neg(slab.knlu, 32, E_lc, E_ls, slab.M_nlcr, slab.I_nlef, 2)
        Stiffness_neg(slab.knru, 32, E_rc, E_rs, slab.M_nrcr, slab.I_nref, 3)

        ' Stiffness must run before stress, because it sets slab.I_x.s and leaves n_sc at E_s/E_c,
        ' and the composite stresses use both.
        Stiffness(k_u, 34, 0, 0)
        stress()
        crack_control()
    End Sub
    ''' <summary>
    ''' Fills the stage 1 diagrams (index 1, construction) and stage 2 diagrams (index 2, composite)
    ''' at 51 stations. It also records in mps_f the largest stage-1 soffit stress. Stage 1 depends
    ''' on no_props and pre_camb, and stage 2 on slab.span_type.
    ''' </summary>
    Sub stress()
        Dim i As Integer
        Dim no_parts As Single
        no_parts = 50
        'elastic stresses
        Dim d_1, f_peak, d_s, d_sp, dd_sp, dd_fp As Single
        Dim w_dt, w_t, w_tt, w_tct, eq_cam As Single
        Dim y_c, y_t As Single
        Dim A_s, A_ss, d2_1, f_p, d_3 As Single
        Dim d_csf As Single
        ' Reset so mps_f ends as the largest stage-1 soffit stress, or stays 0 if none is
        ' positive.
        mps_f = 0
        ' No props: a simple span with reaction w·L/2 and M(x) = R·x − w·x²/2.
        If no_props = 0 Then
            w_t = slab.span / 2 * slab.wsp
            w_tt = slab.span / 2 * slab.wup
            w_dt = slab.span / 2 * slab.ws
            w_tct = slab.span / 2 * slab.wu
            For i = 0 To no_parts
                d_s = slab.span / no_parts
                stresscht(1, i).x = i * d_s
                ' dLF scales the moment. prob.I_x·slab.space divided by the distance to the top
                ' (prob.d − prob.y_b) or to the soffit (−prob.y_b) gives the section modulus. The
                ' leading minus makes a positive moment give a negative top (yu) stress and a
                ' positive soffit (ys) stress.
                stresscht(1, i).yu = dLF * ((w_t * (i * d_s)) - (slab.wsp * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (prob.d - prob.y_b))
                stresscht(1, i).ys = dLF * ((w_t * (i * d_s)) - (slab.wsp * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (-prob.y_b))
                If stresscht(1, i).ys > mps_f Then mps_f = stresscht(1, i).ys
                momcht(1, i).x = i * d_s
                momcht(1, i).yu = (w_tt * (i * d_s) - (slab.wup * (i * d_s) ^ 2) / 2)
                momcht(1, i).ys = (w_t * (i * d_s) - (slab.wsp * (i * d_s) ^ 2) / 2)
                ' The span_type branches below rewrite these momcht(2, *) values whenever
                ' span_type is 0, 1 or 2.
                momcht(2, i).x = i * d_s
                momcht(2, i).yu = (w_tt * (i * d_s) - (slab.wu * (i * d_s) ^ 2) / 2)
                momcht(2, i).ys = (w_t * (i * d_s) - (slab.ws * (i * d_s) ^ 2) / 2)
            Next
        ElseIf no_props = 1 Then
            If pre_camb > 0 Then
                f_p = 0
                ' This is the load that would produce the camber on a simple span, from δ =
                ' 5wL⁴/(384EI), using E = E_s and 0.75 of the deck inertia times
                ' slab.space.
                eq_cam = pre_camb / 5 * 384 / slab.span ^ 4 * E_s * (prob.I_x * slab.space * 0.75)
                ' Load up to eq_cam acts on the simple span, and the remainder, f_p and dd_fp,
                ' acts on the propped spans. If eq_cam exceeds wup, f_p stays 0 and stage 1 is not
                ' written in this branch.
                If eq_cam <= slab.wup Then
                    f_p = slab.wsp - eq_cam
                    dd_fp = slab.wup - eq_cam
                    d_sp = slab.span / 2 * eq_cam
                    For i = 0 To no_parts
                        d_s = slab.span / no_parts
                        stresscht(1, i).x = i * d_s
                        stresscht(1, i).yu = dLF * ((d_sp * (i * d_s)) - (eq_cam * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (prob.d - prob.y_b))
                        stresscht(1, i).ys = dLF * ((d_sp * (i * d_s)) - (eq_cam * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (-prob.y_b))
                        momcht(1, i).x = i * d_s
                        momcht(1, i).yu = ((d_sp * (i * d_s)) - (eq_cam * (i * d_s) ^ 2) / 2)
                        momcht(1, i).ys = ((d_sp * (i * d_s)) - (eq_cam * (i * d_s) ^ 2) / 2)
                        If stresscht(1, i).ys > mps_f Then mps_f = stresscht(1, i).ys
                    Next
                End If
                ' Propped-span results are added to the simple-span ones. Only stations up to
                ' midspan are computed, and each is copied to station no_parts − i because the two
                ' spans are symmetric.
                If f_p > 0 Then
                    Dim ws_t As Single
                    ws_t = 3 * slab.span / 16 * dd_fp
                    dd_sp = 3 * slab.span / 16 * f_p
                    For i = 0 To no_parts
                        d_s = slab.span / no_parts
                        stresscht(1, i).x = i * d_s
                        momcht(1, i).x = i * d_s
                        If i * d_s <= slab.span / 2 Then
                            stresscht(1, i).yu = stresscht(1, i).yu + dLF * ((dd_sp * (i * d_s)) - (f_p * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (prob.d - prob.y_b))
                            stresscht(1, i).ys = stresscht(1, i).ys + dLF * ((dd_sp * (i * d_s)) - (f_p * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (-prob.y_b))
                            stresscht(1, no_parts - i).yu = stresscht(1, i).yu
                            stresscht(1, no_parts - i).ys = stresscht(1, i).ys
                            momcht(1, i).yu = momcht(1, i).yu + (ws_t * (i * d_s) - (dd_fp * (i * d_s) ^ 2) / 2)
                            momcht(1, i).ys = momcht(1, i).ys + (dd_sp * (i * d_s) - (f_p * (i * d_s) ^ 2) / 2)
                            momcht(1, no_parts - i).yu = momcht(1, i).yu
                            momcht(1, no_parts - i).ys = momcht(1, i).ys
                            If stresscht(1, i).ys > mps_f Then mps_f = stresscht(1, i).ys
                        End If
                    Next
                End If
            Else
                ' Without pre-camber, the whole construction load is carried by the two propped
                ' spans.
                Dim wu_t, ws_t As Single
                wu_t = 3 * slab.span / 16 * slab.wup
                ws_t = 3 * slab.span / 16 * slab.wsp
                For i = 0 To no_parts
                    d_s = slab.span / no_parts
                    stresscht(1, i).x = i * d_s
                    momcht(1, i).x = i * d_s
                    If i * d_s <= slab.span / 2 Then
                        stresscht(1, i).yu = dLF * (((ws_t * (i * d_s)) - (slab.wsp * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (prob.d - prob.y_b)))
                        stresscht(1, i).ys = dLF * (((ws_t * (i * d_s)) - (slab.wsp * (i * d_s) ^ 2) / 2) / (-prob.I_x * slab.space / (-prob.y_b)))
                        stresscht(1, no_parts - i).yu = stresscht(1, i).yu
                        stresscht(1, no_parts - i).ys = stresscht(1, i).ys
                        momcht(1, i).yu = (wu_t * (i * d_s) - (slab.wup * (i * d_s) ^ 2) / 2)
                        momcht(1, i).ys = (ws_t * (i * d_s) - (slab.wsp * (i * d_s) ^ 2) / 2)
                        momcht(1, no_parts - i).yu = momcht(1, i).yu
                        momcht(1, no_parts - i).ys = momcht(1, i).ys
                        If stresscht(1, i).ys > mps_f Then mps_f = stresscht(1, i).ys
                    End If
                Next

            End If
        End If
        y_c = slab.d_c * slab.ku
        y_t = slab.d_c - slab.d_c * slab.ku
        'elastic stresses 
        If slab.span_type = 0 Then
            ' span_type 0 is a simple span. Three load cases run side by side: yu uses LLF·Q +
            ' dLF·G, ys uses cie_s·Q + G, and yf uses cie_f·Q + G + dLF·g_sw. A_s and A_ss are the
            ' yf moments at reinf(2).curt and at span − reinf(3).curt.
            d_1 = slab.span / 2 * (LLF * slab.Q + dLF * slab.G)
            f_peak = slab.span / 2 * (cie_s * slab.Q + 1 * slab.G)
            d_sp = slab.span / 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw)
            d2_1 = 0
            A_s = d_sp * reinf(2).curt - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * reinf(2).curt ^ 2 / 2
            A_ss = d_sp * (slab.span - reinf(3).curt) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (slab.span - reinf(3).curt) ^ 2 / 2
            d_3 = 0

            For i = 0 To no_parts
                d_s = slab.span / no_parts
                momcht(2, i).x = i * d_s
                momcht(2, i).yu = (d_1 * (i * d_s)) - (LLF * slab.Q + dLF * slab.G) * (i * d_s) ^ 2 / 2
                momcht(2, i).ys = (f_peak * (i * d_s)) - (cie_s * slab.Q + 1 * slab.G) * (i * d_s) ^ 2 / 2
                momcht(2, i).yf = (d_sp * (i * d_s)) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (i * d_s) ^ 2 / 2
                stresscht(2, i).x = i * d_s
                ' Composite stress is the stage-2 moment yu over I_x.s, measured from the neutral
                ' axis at slab.d_c·ku and multiplied by n_sc, plus the stage-1 stress at the same
                ' station. Both rows use yu.
                stresscht(2, i).yu = momcht(2, i).yu / (slab.I_x.s / (slab.d_c - prob.d - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).yu
                stresscht(2, i).ys = momcht(2, i).yu / (slab.I_x.s / (reinf(0).y_r - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).ys
            Next
        ElseIf slab.span_type = 2 Then
            ' span_type 2 fixes the left end, with reaction 5wL/8 there and end moment −wL²/8 in
            ' d2_1. The moment along the span is M(x) = −wL²/8 + 5wL/8·x − w·x²/2.
            d_1 = slab.span * (LLF * slab.Q + dLF * slab.G) * 5 / 8
            f_peak = slab.span * (cie_s * slab.Q + 1 * slab.G) * 5 / 8
            d_sp = slab.span * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * 5 / 8
            d2_1 = -(cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 8 * slab.span ^ 2
            A_s = -(cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 8 * slab.span ^ 2 + (d_sp * reinf(2).curt - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * reinf(2).curt ^ 2 / 2)
            A_ss = -(cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 8 * slab.span ^ 2 + (d_sp * (slab.span - reinf(3).curt) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (slab.span -
                                                                                                           reinf(3).curt) ^ 2 / 2)
            d_3 = 0
            Dim M_neg_dd As Single
            ' For any nonzero A_s, d_csf = −A_s·L/(L − curt) is an added moment at the left end
            ' that falls linearly to 0 at the far end. It is limited so the end total d_csf + d2_1
            ' stays within M_nluo in size. If A_s is exactly 0, d_csf keeps its initial 0.
            If A_s > 0 Then
                d_csf = -A_s / (slab.span - reinf(2).curt) * slab.span
                If Math.Abs(d_csf + d2_1) > slab.M_nluo Then d_csf = -(slab.M_nluo + d2_1)
            End If
            If A_s < 0 Then
                d_csf = -A_s / (slab.span - reinf(2).curt) * slab.span
                If Math.Abs(d_csf + d2_1) > slab.M_nluo Then d_csf = -(slab.M_nluo + d2_1)
            End If

            For i = 0 To no_parts
                d_s = slab.span / no_parts
                momcht(2, i).x = i * d_s

                momcht(2, i).yu = (-(LLF * slab.Q + dLF * slab.G) / 8) * slab.span ^ 2 + ((d_1 * (i * d_s)) - (LLF * slab.Q + dLF * slab.G) * (i * d_s) ^ 2 / 2)
                momcht(2, i).ys = (-(cie_s * slab.Q + 1 * slab.G) / 8) * slab.span ^ 2 + ((f_peak * (i * d_s)) - (cie_s * slab.Q + 1 * slab.G) * (i * d_s) ^ 2 / 2)
                M_neg_dd = d_csf * (slab.span - i * d_s) / slab.span
                momcht(2, i).yf = d2_1 + ((d_sp * (i * d_s)) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (i * d_s) ^ 2 / 2) + M_neg_dd
                stresscht(2, i).x = i * d_s
                stresscht(2, i).yu = momcht(2, i).yu / (slab.I_x.s / (slab.d_c - prob.d - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).yu
                stresscht(2, i).ys = momcht(2, i).yu / (slab.I_x.s / (reinf(0).y_r - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).ys
            Next
        ElseIf slab.span_type = 1 Then
            ' span_type 1 fixes both ends, with reactions wL/2 and end moments −wL²/12, stored in
            ' d2_1 and d_3.
            d_1 = slab.span / 2 * (LLF * slab.Q + dLF * slab.G)
            f_peak = slab.span / 2 * (cie_s * slab.Q + 1 * slab.G)
            d_sp = slab.span / 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw)
            d2_1 = -(slab.span ^ 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 12)
            A_s = -(slab.span ^ 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 12) + (d_sp * reinf(2).curt - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * reinf(2).curt ^ 2 / 2)
            A_ss = -(slab.span ^ 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 12) + (d_sp * (slab.span - reinf(3).curt) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (slab.span - reinf(3).curt) ^ 2 / 2)
            d_3 = d2_1
            ' d_csf is a constant shift added to yf along the whole span. For L = 4 and w = 10,
            ' d2_1 = −13.33 and the moment at curt 0.5 is 20·0.5 − 10·0.25/2 = 8.75, so A_s =
            ' −4.58 and d_csf = +4.58. Only a positive minimum is checked against M_nluo and
            ' M_nruo.
            If Math.Min(A_s, A_ss) > 0 Then
                d_csf = -Math.Min(A_s, A_ss)
                If Math.Abs(d_csf + d2_1) > slab.M_nluo Then d_csf = -(slab.M_nluo + d2_1)
                If Math.Abs(d_csf + d_3) > slab.M_nruo Then d_csf = -(slab.M_nruo + d_3)
            End If
            If Math.Min(A_s, A_ss) < 0 Then
                d_csf = -Math.Min(A_s, A_ss)
            End If

            For i = 0 To no_parts
                d_s = slab.span / no_parts
                momcht(2, i).x = i * d_s
                momcht(2, i).yu = (-(slab.span ^ 2 * (LLF * slab.Q + dLF * slab.G) / 12)) + ((d_1 * (i * d_s)) - (LLF * slab.Q + dLF * slab.G) * (i * d_s) ^ 2 / 2)
                momcht(2, i).ys = (-(slab.span ^ 2 * (cie_s * slab.Q + 1 * slab.G) / 12)) + ((f_peak * (i * d_s)) - (cie_s * slab.Q + 1 * slab.G) * (i * d_s) ^ 2 / 2)
                momcht(2, i).yf = (-(slab.span ^ 2 * (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) / 12)) + ((d_sp * (i * d_s)) - (cie_f * slab.Q + 1 * slab.G + dLF * slab.g_sw) * (i * d_s) ^ 2 / 2) + d_csf
                stresscht(2, i).x = i * d_s
                stresscht(2, i).yu = momcht(2, i).yu / (slab.I_x.s / (slab.d_c - prob.d - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).yu
                stresscht(2, i).ys = momcht(2, i).yu / (slab.I_x.s / (reinf(0).y_r - slab.d_c * slab.ku)) * n_sc + stresscht(1, i).ys
            Next
        End If
    End Sub
    ''' <summary>
    ''' For positive moment, computes the gross transformed (I_x.g*) and cracked (I_x.*) second
    ''' moments for three modular ratios: creep (lop 0), shrinkage (lop 1) and short-term (lop 2).
    ''' After the loop, the short-term values drive M_cr and I_ef.
    ''' </summary>
    Sub Stiffness(ByVal k_u As Single, ByVal ms As Single, ByRef E_cfcc As Single, ByRef E_cfcs As Single)
        Dim a_t, a_c, D, y_ti As Single
        Dim M_cr, I_g, Mcr, E_h, I_ef, kcr, E_c_d As Single
        Dim e_cc, e_sh, phi_sh As Single
        Dim steel_ratio, A_g, A_s, d_si, d_ssi, y_ba, kut, Ic, y_c_ki As Single
        Dim aa, ab, ca, cb, ka As Single
        E_c_d = E_c(slab.f_c)
        n_sc = E_s / E_c_d
        'creep and shrinkage
        e_cc = cl_3_1_8_3(slab.f_c, 2 * slab.d_c, k_4, t_l, t_c)
        slab.E_c.cr = E_c_d / (1 + e_cc)
        slab.e_cc = e_cc
        phi_sh = (1 - 0.008 * (slab.f_c)) * 800
        e_sh = eq_3_1_7_2(phi_sh, 2 * slab.d_c, k_4, t_l, t_c)
        slab.E_c.sh = E_c_d / (1 + 0.55 * e_cc)
        For lop = 0 To 2
            If lop = 0 Then
                n_sc = E_s / slab.E_c.cr
            ElseIf lop = 1 Then
                n_sc = E_s / slab.E_c.sh
            Else
                n_sc = E_s / E_c_d
            End If
            A_g = 0
            A_s = 0
            a_c = 0
            D = 0
            I_g = 0
            d_si = 0
            d_ssi = 0
            ' The gross section is a strip 1000 wide by slab.d_c deep, with first moment a_c taken
            ' on the same axis as the steel lever slab.d_c − y_r.
            A_g = 1000 * slab.d_c
            a_c = A_g * slab.d_c / 2
            I_g = 1000 * slab.d_c ^ 3 / 12
            ' For Type 2, four rectangles Vd_o by prob.d (centroid prob.d/2) and pairs of
            ' triangles (centroid prob.d/3) are removed from the area, first moment and I.
            If prob.Type = 2 Then
                d_si = prob.Vd_o * prob.d * 4
                d_ssi = prob.Vd_o * prob.d * prob.d / 2 * 4
                I_g = I_g - (prob.Vd_o * prob.d ^ 3 / 12 * 4)
                d_si = d_si + (2 * prob.Vd_a * prob.d / 2 * 4)
                d_ssi = d_ssi + (prob.Vd_a * prob.d * prob.d / 3 * 4)
                I_g = I_g - (2 * prob.Vd_a * prob.d ^ 3 / 36 * 4)
                y_ba = d_ssi / d_si
            End If
            A_s = reinf(0).A
            a_c = a_c + (A_s * n_sc * (slab.d_c - reinf(0).y_r))
            a_t = A_s * n_sc + A_g - d_si
            a_c = a_c - d_ssi
            y_ti = a_c / a_t
            I_g = I_g + (1000 * slab.d_c * (slab.d_c / 2 - y_ti) ^ 2)
            If prob.Type = 2 Then
                I_g = I_g - (prob.Vd_o * prob.d * 4 * (prob.d / 2 - y_ti) ^ 2)
                I_g = I_g - (2 * prob.Vd_a * prob.d / 2 * 4 * (prob.d / 3 - y_ti) ^ 2)
            End If
            I_g = I_g + reinf(0).A * n_sc * (slab.d_c - reinf(0).y_r - y_ti) ^ 2 + reinf(1).A * n_sc * (slab.d_c - reinf(1).y_r - y_ti) ^ 2
            If lop = 0 Then
                slab.I_x.gcr = I_g
            ElseIf lop = 1 Then
                slab.I_x.gsh = I_g
            Else
                slab.I_x.g = I_g
            End If
            ' Secant search for the cracked neutral-axis depth. At that depth, the first moment of
            ' a 1000-wide compression zone (less voids beyond slab.d_c − prob.d for Type 2)
            ' balances n_sc times the first moment of steel layers 0 and 1. It starts from kut and
            ' 1.5·kut, where kut is the area-weighted steel depth times k_u, and stops once the
            ' residual is within 10.
            y_c_ki = (reinf(0).A * reinf(0).y_r + reinf(1).A * reinf(1).y_r) / (reinf(0).A + reinf(1).A)
            kut = y_c_ki * k_u
            aa = kut
            ab = 1000 * aa ^ 2 / 2 - (reinf(0).A * (reinf(0).y_r - aa) + reinf(1).A * (reinf(1).y_r - aa)) * n_sc
            ca = aa + kut / 2
            Do While Math.Abs(ab) > 10
                If ca < slab.d_c - prob.d Or prob.Type <> 2 Then
                    cb = 1000 * ca ^ 2 / 2
                Else
                    cb = 1000 * ca ^ 2 / 2 - prob.Vd_o * (ca - (slab.d_c - prob.d)) ^ 2 * 4 / 2 - (2 * prob.Vd_a / prob.d * (ca - (slab.d_c - prob.d)) * 4 * (ca - (slab.d_c - prob.d)) / 3)
                End If
                cb = cb - (reinf(0).A * (reinf(0).y_r - ca) + reinf(1).A * (reinf(1).y_r - ca)) * n_sc
                ka = (ab - cb) / (aa - ca)
                aa = ca
                ab = cb
                ca = ca - (cb / ka)
            Loop
            kut = aa
            ' Cracked second moment from the converged depth and the transformed steel of layers 0
            ' and 1.
            Ic = 1000 * kut ^ 3 / 12 + n_sc * (reinf(0).A * (reinf(0).y_r - kut) ^ 2 + reinf(1).A * (reinf(1).y_r - kut) ^ 2)
            If lop = 0 Then
                slab.I_x.cr = Ic
            ElseIf lop = 1 Then
                slab.I_x.sh = Ic
            Else
                slab.I_x.s = Ic
            End If
        Next

        'slab short term
        M_cr = I_g / y_ti
        ' M_cr here is the short-term section modulus I_g/y_ti. The cracking moment is Mcr =
        ' Z·(0.6√f_c − E_h)/10⁶, where E_h is a shrinkage stress from the steel ratio and e_sh.
        ' For f_c 32, 0.6√32 ≈ 3.39.
        steel_ratio = A_s / 1000 / slab.d_c
        kcr = 0
        E_h = (2.5 * steel_ratio - 0.8 * kcr) / (1 + 50 * steel_ratio) * E_s * e_sh / 1000000
        Mcr = M_cr * (0.6 * Math.Sqrt(slab.f_c) - E_h) / 1000000

        ' An ms of 0 is replaced by 1 to avoid dividing by zero. I_ef blends Ic and I_g by
        ' (Mcr/ms)³ and never exceeds I_g. For Mcr 10 and ms 34 the cube is about 0.025, so I_ef
        ' lies about 2.5% of the way from Ic to I_g.
        If ms = 0 Then ms = 1
        I_ef = Math.Min(Ic + ((I_g - Ic) * (Mcr / ms) ^ 3), I_g)
        slab.M_cr = Mcr
        slab.I_ef = I_ef
        slab.E_c.s = E_c_d
    End Sub
    ''' <summary>
    ''' Counterpart of Stiffness for the single bar layer lay. The steel lever is reinf(lay).y_r and
    ''' the void centroids are slab.d_c − prob.d/2 and slab.d_c − prob.d/3, so the section is
    ''' measured from the opposite face. Results go to slab.I_xln for lay 2 and slab.I_xrn for lay
    ''' 3, and other lay values store nothing. It also sets slab.E_c.* and slab.curv.
    ''' </summary>
    Sub Stiffness_neg(ByVal k_u, ByVal ms, ByRef E_ncfcc, ByRef E_ncfcs, ByRef M_cr, ByRef I_ef, ByVal lay)
        Dim d_t, reo_area, D, y_ti As Single
        Dim E_cs, E_c_d, n_c, e_cc, phi_sh, e_sh As Single
        Dim p_s, kcr, Z_t, I_g, I_cr, steel_ratio As Single
        Dim y_ba, Ab_s, reo_area1, d_si1, d_ssi1 As Single
        Dim d_ts, ra, rb, rc, d_a, d_b, ca2, cc2 As Single
        Dim sh_a, sh_b, defl As Single
        Dim lop As Integer
        E_cs = E_s
        E_c_d = E_c(slab.f_c)
        slab.E_c.s = E_c_d

        n_c = E_cs / E_c_d
        e_cc = cl_3_1_8_3(slab.f_c, 2 * slab.d_c, k_4, t_l, t_c)
        slab.E_c.cr = E_c_d / (1 + e_cc)
        phi_sh = (1 - 0.008 * (slab.f_c)) * 800
        e_sh = eq_3_1_7_2(phi_sh, 2 * slab.d_c, k_4, t_l, t_c)
        slab.E_c.sh = E_c_d / (1 + 0.55 * e_cc)
        For lop = 0 To 2
            If lop = 0 Then
                n_sc = E_cs / slab.E_c.cr
            ElseIf lop = 1 Then
                n_sc = E_cs / slab.E_c.sh
            Else
                n_sc = E_cs / E_c_d
            End If
            d_si1 = 0
            d_ssi1 = 0
            Ab_s = 0
            reo_area1 = 0
            reo_area = 0
            D = 0
            I_g = 0
            Ab_s = 1000 * slab.d_c
            reo_area = Ab_s * slab.d_c / 2
            I_g = 1000 * slab.d_c ^ 3 / 12
            reo_area1 = reinf(lay).A
            reo_area = reo_area + (reo_area1 * n_sc * reinf(lay).y_r)
            If prob.Type = 2 Then
                d_si1 = prob.Vd_o * prob.d * 4
                d_ssi1 = prob.Vd_o * prob.d * 4 * (slab.d_c - prob.d / 2)
                I_g = I_g - (prob.Vd_o * prob.d ^ 3 / 12 * 4)
                d_si1 = d_si1 + (2 * prob.Vd_a * prob.d / 2 * 4)
                d_ssi1 = d_ssi1 + 2 * prob.Vd_a * prob.d / 2 * 4 * (slab.d_c - prob.d / 3)
                I_g = I_g - (2 * prob.Vd_a * prob.d ^ 3 / 36 * 4)
                y_ba = d_ssi1 / d_si1
            End If
            d_t = reo_area1 * n_sc + Ab_s - d_si1
            reo_area = reo_area - d_ssi1
            y_ti = reo_area / d_t
            I_g = I_g + (1000 * slab.d_c * (slab.d_c / 2 - y_ti) ^ 2)
            If prob.Type = 2 Then
                I_g = I_g - (prob.Vd_o * prob.d * 4 * (slab.d_c - prob.d / 2 - y_ti) ^ 2)
                I_g = I_g - (2 * prob.Vd_a * prob.d / 2 * 4 * (slab.d_c - prob.d / 3 - y_ti) ^ 2)
            End If
            I_g = I_g + (reinf(lay).A * n_sc * (reinf(lay).y_r - y_ti) ^ 2)
            If lop = 0 Then
                If lay = 2 Then slab.I_xln.gcr = I_g
                If lay = 3 Then slab.I_xrn.gcr = I_g

            ElseIf lop = 1 Then
                If lay = 2 Then slab.I_xln.gsh = I_g
                If lay = 3 Then slab.I_xrn.gsh = I_g
            Else
                If lay = 2 Then slab.I_xln.g = I_g
                If lay = 3 Then slab.I_xrn.g = I_g
            End If
            ' Secant search for the compression depth on the void side. For Type 2, partial void
            ' areas are removed while rb is within prob.d, and full voids beyond it. An iterate
            ' below 5 is reset to 10 to keep it off zero and negative depths, and the loop ends
            ' once |d_a| ≤ 10.
            d_ts = (slab.d_c - reinf(lay).y_r) * k_u
            ra = d_ts
            d_a = 1000 * ra ^ 2 / 2 - reinf(lay).A * (slab.d_c - reinf(lay).y_r - ra) * n_sc
            rb = ra + d_ts / 2
            Do While Math.Abs(d_a) > 10
                If prob.Type <> 2 Then
                    d_b = 1000 * rb ^ 2 / 2
                ElseIf rb < prob.d Then
                    d_b = 1000 * rb ^ 2 / 2
                    ca2 = prob.Vd_o * rb ^ 2 / 2 * 4
                    cc2 = (2 * (prob.Vd_a / prob.d * rb ^ 2 / 2) * rb / 3 + 2 * ((prob.Vd_a - prob.Vd_a / prob.d * rb) * rb) * rb / 2) * 4
                    d_b = d_b - ca2 - cc2
                Else
                    d_b = 1000 * rb ^ 2 / 2 - (prob.Vd_o * prob.d ^ 2 / 2 * 4) - (2 * prob.Vd_a * prob.d / 2 * 4 * prob.d / 3)
                End If
                d_b = d_b - reinf(lay).A * (slab.d_c - reinf(lay).y_r - rb) * n_sc
                rc = (d_a - d_b) / (ra - rb)
                ra = rb
                d_a = d_b
                rb = rb - (d_b / rc)
                If rb < 5 Then rb = 10
            Loop
            d_ts = ra
            I_cr = 1000 * d_ts ^ 3 / 12 + n_sc * reinf(lay).A * (slab.d_c - reinf(lay).y_r - d_ts) ^ 2
            If lop = 0 Then
                If lay = 2 Then slab.I_xln.cr = I_cr
                If lay = 3 Then slab.I_xrn.cr = I_cr

            ElseIf lop = 1 Then
                If lay = 2 Then slab.I_xln.sh = I_cr
                If lay = 3 Then slab.I_xrn.sh = I_cr
            Else
                If lay = 2 Then slab.I_xln.s = I_cr
                If lay = 3 Then slab.I_xrn.s = I_cr
            End If
        Next

        'slab short term
        Z_t = I_g / y_ti
        ' Same cracking-moment form as in Stiffness, but kcr = 0.4/slab.d_c reduces the shrinkage
        ' term p_s. Z_t, I_g and I_cr are the short-term (lop 2) values.
        steel_ratio = reo_area1 / 1000 / slab.d_c
        kcr = 0.4 / slab.d_c
        p_s = (2.5 * steel_ratio - 0.8 * kcr) / (1 + 50 * steel_ratio) * E_cs * e_sh / 1000000
        M_cr = Z_t * (0.6 * Math.Sqrt(slab.f_c) - p_s) / 1000000

        d_ts = (slab.d_c - reinf(2).y_r) * k_u
        If ms = 0 Then ms = 1
        I_ef = Math.Min(I_cr + ((I_g - I_cr) * (M_cr / ms) ^ 3), I_g)
        sh_a = 1.2 * e_sh
        sh_b = 0.2 * e_sh
        ' Curvature is 1.4·e_sh/slab.d_c, divided by 10⁶. For e_sh 500 and slab.d_c 150 this gives
        ' about 4.67e-6.
        slab.curv = (0.2 * e_sh + 1.2 * e_sh) / slab.d_c / 1000000
        defl = slab.curv * slab.span ^ 2 / 8
    End Sub
    ''' <summary>
    ''' Fills the four reinf layers. Layer 0 takes four times prob.t_bp.A, depth slab.d_c − t_bp.y_c
    ''' and strength t_bp.str. Layers 1 to 3 get fy 500 and an area from the preset diameter d and
    ''' spacing s, with bar area rounded to the nearest 10. For d 12 and s 200, 113.1 rounds to 110,
    ''' giving 110·1000/200 = 550.
    ''' </summary>
    Sub reodef(ByVal no As Integer, ByVal type As String)
        'Reinforcement 0 -3
        'no,number -0 soffit 1- topp

        ' bond breaker layer is defined by as
        reinf(0).A = prob.t_bp.A * 4
        reinf(0).y_r = slab.d_c - prob.t_bp.y_c
        reinf(0).type = "Deck"
        reinf(0).fy = prob.t_bp.str
        For i = 1 To 3
            reinf(i).type = "bar"
            reinf(i).fy = 500
            reinf(i).A = Math.Round((reinf(i).d ^ 2 * Math.PI / 4) / 10, 0) * 10 * 1000 / reinf(i).s
        Next
    End Sub
End Module
