''' <summary>
''' Computes the slab's load intensities, moments, shear, pre-camber and camber from the shared prob
''' and slab state in Main, writing the results back into slab and onto Form1 labels. designloads
''' first chooses a self-weight and a separate load P_s according to prob.Type, then applies load
''' factors, tabulates unit moment diagrams into UDL_Base and UDL_Part, and derives working moments
''' according to slab.span_type. Composite.stress is called only after those moments are stored. The
''' composite moment, the shear span load and the deflections are computed after that call.
''' </summary>
Module Loads
    Public Sub designloads()
        ' P_ro and P_s start at zero, so a type or depth that no branch matches leaves them at 0;
        ' weight_c is the 600-wide patch used for the band loads below.
        Dim P_s, weight_c, P_ro As Single
        weight_c = 600
        If prob.Type = 1 Or prob.Type = 3 Or prob.Type = 6 Or prob.Type = 9 Then
            ' Concrete self-weight is depth d_c times density roe times g, scaled by 1/1000², plus
            ' the deck's own g_sw; for example, d_c = 200 gives 9.81 × 200 × 2500 / 10⁶ = 4.905.
            slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw
            P_s = 0
        ElseIf prob.Type = 2 Then
            ' Every listed depth uses the same expression, and any other depth leaves P_ro at 0,
            ' so no weight moves from g_sw to P_s.
            If prob.d = 90 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 110 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 140 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 160 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 170 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            End If


            If prob.Type = 2 Then
                ' The P_ro share over slab.space is taken off the uniform load and carried instead
                ' as the separate load P_s.
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space
                P_s = P_ro * slab.space
            Else
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space - 178 * prob.d * g * compo.roe / 1000 ^ 3 * (4 - slab.space)
                P_s = P_ro * slab.space + 178 * prob.d * g * compo.roe / 1000 ^ 3 * (4 - slab.space)
            End If
            ' The textbox text is converted implicitly to the Integer band count; only the type 2,
            ' 4 and 5 branches set it, so other types keep the earlier value.
            slab.band = Form1.Text_band.Text
        ElseIf prob.Type = 4 Or prob.Type = 5 Then
            If prob.d = 90 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 110 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 140 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 160 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 170 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            End If


            If prob.Type = 4 Then
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space
                P_s = P_ro * slab.space
            Else
                ' For type 5 the extra 178 × d term scales with slab.space itself; for example, d
                ' = 110 gives 178 × 110 × 9.81 × 2500 / 10⁹ ≈ 0.480 per unit of space.
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space - 178 * prob.d * g * compo.roe / 1000 ^ 3 * slab.space
                P_s = P_ro * slab.space + 178 * prob.d * g * compo.roe / 1000 ^ 3 * slab.space
            End If
            slab.band = Form1.Text_band.Text
        ElseIf prob.Type = 7 Or prob.Type = 8 Then
            If prob.d = 90 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 110 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 140 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 160 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            ElseIf prob.d = 170 Then
                P_ro = (prob.Vd_a + prob.Vd_o) * (prob.d - 15) * g * compo.roe / 1000 ^ 3
            End If
            If prob.Type = 7 Then
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space
                P_s = P_ro * slab.space
            Else
                ' Type 8 scales the extra 178 × d term by (4 − slab.space), so the term vanishes
                ' when space is 4 and changes sign above 4.
                slab.g_sw = g * slab.d_c * compo.roe / 1000 ^ 2 + prob.g_sw - P_ro * slab.space - 178 * prob.d * g * compo.roe / 1000 ^ 3 * (4 - slab.space)
                P_s = P_ro * slab.space + 178 * prob.d * g * compo.roe / 1000 ^ 3 * (4 - slab.space)
            End If
        End If

        ' With dLF 1.2 and LLF 1.5, g_sw = 4.905 and Q_s3 = 1 give wup = 5.886 + 1.5 = 7.386.
        slab.wup = dLF * slab.g_sw + LLF * slab.Q_s3  'ultimate transverse dead load
        ' Serviceability intensities use unit factors; wuv and wsv hold the factored and
        ' unfactored P_s.
        slab.wsp = 1 * slab.g_sw
        slab.wuv = dLF * P_s
        slab.wsv = 1 * P_s


        Dim i As Integer
        Dim wp, lo As Single
        Dim ou As String


        ' Both arrays are cleared first because the loop below adds into UDL_Part rather than
        ' assigning it.
        For i = 0 To 100
            UDL_Base(i) = 0
            UDL_Part(i) = 0
        Next

        For i = 0 To 100
            ' Gives 101 stations at 1% steps, from 0 to the full span.
            lo = slab.span / 100 * i
            ' Moment of a unit uniform load on a simple span at lo; at i = 50 with span 4000 this
            ' is 2000/2 × 2000 = 2,000,000, printed as 2.00.
            UDL_Base(i) = 1 * lo / 2 * (slab.span - lo)
            ' A band of 0 skips the patch loop, which leaves UDL_Part at zero.
            Dim j As Integer = slab.band
            For n As Integer = 1 To j
                ' Left edge of the n-th 600-wide patch, with patches centred at equal spacings of
                ' span/(band+1); span 4000 with band 1 centres the patch at 2000, so wp = 1700.
                wp = slab.span / (slab.band + 1) * n - weight_c / 2
                ' Moment at lo from a unit-intensity patch over wp to wp+weight_c on a simple
                ' span: left of the patch it is the left reaction weight_c × (span − wp −
                ' weight_c/2)/span times lo, inside the patch 0.5 × (lo − wp)² is subtracted, and
                ' right of it it is the right reaction weight_c × (wp + weight_c/2)/span times
                ' (span − lo).
                If lo <= wp Then
                    UDL_Part(i) = UDL_Part(i) + (1 * weight_c / 2 / (slab.span) * (2 * (slab.span - wp - weight_c) + weight_c) * lo)
                ElseIf lo <= wp + weight_c Then
                    UDL_Part(i) = UDL_Part(i) + (1 * weight_c / 2 / (slab.span) * (2 * (slab.span - wp - weight_c) + weight_c) * lo - 0.5 * (lo - wp) ^ 2)
                Else
                    UDL_Part(i) = UDL_Part(i) + (1 * weight_c / 2 / (slab.span) * (2 * wp + weight_c) * (slab.span - lo))
                End If
            Next
            ' Each station prints its index and both moments, scaled by 1/1000², to debug output
            ' only.
            ou = Format(i, "0") & " " & Format(UDL_Base(i) / 1000 ^ 2, "0.00") & " " & Format(UDL_Part(i) / 1000 ^ 2, "0.00")
            Debug.WriteLine(ou)
        Next

        ' With lost = 1 (except for type 9) the slab's own weight is added to the Txt_Gs value;
        ' with lost = 0 only an already positive G is replaced; in every other case G keeps its
        ' earlier value. Val yields 0 for non-numeric text.
        If lost = 1 And prob.Type <> 9 Then
            slab.G = Val(Form1.Txt_Gs.Text) + slab.g_sw
        ElseIf lost = 0 And slab.G > 0 Then
            slab.G = Val(Form1.Txt_Gs.Text)
        End If
        ' Factored moment from the unfactored self-weight intensity wsp alone, on a simple span.
        slab.Ms_gu = slab.span ^ 2 / 8 * slab.wsp * dLF

        slab.wu = dLF * slab.G + LLF * slab.Q  'ultimate transverse dead load
        ' These combinations take the full G plus Q scaled by cie_s (0.7) or cie_f (0.4).
        slab.ws = 1.0 * slab.G + cie_s * slab.Q
        slab.wf = 1.0 * slab.G + cie_f * slab.Q

        ' span_type chooses the moment coefficients; for w × span² = 160 the positive and negative
        ' moments are 20 and 0 for type 0, 6.67 and 13.33 for type 1, and 11.25 and 20 for any
        ' other value.
        If slab.span_type = 0 Then ' simply supported
            slab.Ms_u = slab.span ^ 2 / 8 * slab.wu
            slab.Ms_s = slab.span ^ 2 / 8 * slab.ws
            slab.Ms_f = slab.span ^ 2 / 8 * slab.wf
            slab.Ms_nu = 0
            slab.Ms_ns = 0
            slab.Ms_nf = 0
        ElseIf slab.span_type = 1 Then 'doubly supported Plate
            slab.Ms_u = 1 / 24 * slab.wu * slab.span ^ 2
            slab.Ms_s = 1 / 24 * slab.ws * slab.span ^ 2
            slab.Ms_f = 1 / 24 * slab.wf * slab.span ^ 2
            slab.Ms_nu = 1 / 12 * slab.wu * slab.span ^ 2
            slab.Ms_ns = 1 / 12 * slab.ws * slab.span ^ 2
            slab.Ms_nf = 1 / 12 * slab.wf * slab.span ^ 2
        Else ' continuous slab
            slab.Ms_u = 9 / 128 * slab.wu * slab.span ^ 2
            slab.Ms_s = 9 / 128 * slab.ws * slab.span ^ 2
            slab.Ms_f = 9 / 128 * slab.wf * slab.span ^ 2
            slab.Ms_nu = 1 / 8 * slab.wu * slab.span ^ 2
            slab.Ms_ns = 1 / 8 * slab.ws * slab.span ^ 2
            slab.Ms_nf = 1 / 8 * slab.wf * slab.span ^ 2
        End If
        ' Called after all the Ms_ working moments above have been written to slab.
        Composite.stress()

        ' These use the composite-stage intensities wup and wsp on a simple span, whatever
        ' span_type is.
        slab.Ms_cu = slab.span ^ 2 / 8 * slab.wup 'maximum Ultimate moment
        slab.Ms_cs = slab.span ^ 2 / 8 * slab.wsp
        ' Rounds to the nearest 50; Math.Round on a Double rounds midpoints to even, so a
        ' pre-rounding ratio of 2.74 gives 150 and exactly 2.5 gives 100.
        slab.Q_A = Math.Round(slab.Ms_cu / slab.space / slab.span * 4000 / g / 1000 / 50, 0) * 50 'shear span calculation
        If prob.Type = 9 Then
            slab.dqa = slab.Q_A * g * slab.span ^ 3 / prob.I_x / 195000 / 48 'camber due to a
            slab.dc3 = 5 / 384 * slab.wsp * slab.span ^ 4 / E_s / (prob.I_x * slab.space)
        Else
            slab.dqa = slab.Q_A * g * slab.span ^ 3 / (prob.I_x * 0.75) / 195000 / 48 'camber due to a
            slab.dc3 = 5 / 384 * slab.wsp * slab.span ^ 4 / E_s / (prob.I_x * 0.75 * slab.space)
        End If

        ' The formulas above divide by I_x, space and span without a check; in Single arithmetic a
        ' zero gives Infinity or NaN rather than an exception, so only the display is held back.
        If prob.I_x > 0 And slab.span > 0 And slab.space > 0 Then
            Form1.Label_da.Text = Format(slab.dqa, "0 mm")
            ' Pre-camber is shown rounded to the nearest 5 mm.
            Form1.Label_pre.Text = Format(Math.Round(slab.dc3 / 5, 0) * 5, "0 mm")
            Form1.Label_Qa.Text = Format(slab.Q_A, "0 kg")
        End If

        ' Support reaction of the uniform composite load wup on a simple span.
        slab.Vs_cu = slab.span / 2 * slab.wup 'ultimate shear force for composite
    End Sub
End Module
