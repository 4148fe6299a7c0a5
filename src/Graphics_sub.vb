' Draws a composite slab results sheet onto a Graphics surface, either a screen control or a
' printed page, and works out the serviceability deflections that the sheet shows. Compresults
' lays out slab details, reinforcement, section properties and design checks by moving a running
' x/y pen position. It passes each symbol-equals-value entry to the write helpers, which draw an
' italic symbol, place a subscript and superscript through subtext and suptext, and then draw the
' formatted value to the right. Deflections depend on I_eff, which blends effective second moments
' taken from the module-level slab record. Compresults writes the resulting creep factor back to
' slab.alp_cc, and it calls designloads before it reads any slab, prob or reinf value.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Module Graphics_sub
    ''' <summary>
    ''' Draws the whole sheet from (xb, yb); xa and ya keep that origin so each section can return
    ''' to the left margin or the top. When p is "P", the page layout is used and w_r becomes the
    ''' right edge for right-aligned code references; any other p uses the clip bounds of g.
    ''' </summary>
    Sub Compresults(ByVal g As Graphics, ByVal yb As Single, ByVal xb As Single, ByVal p As String, ByVal w_r As Single)
        'to be called with p transverse to span
        Dim T As Single()

        Dim dl As Single
        Dim xa = xb
        Dim ya = yb
        Dim y As Single
        Dim X As Single
        Dim row1 As Single
        Dim row2 As Single
        ' Horizontal offset of the Design Parameters column from the left column, combined below
        ' with column.
        Dim lead As Single = 400
        Dim column As Single
        Dim row As Single
        Dim right As Single
        Dim Title = "Composite Results"
        Dim Text As String
        Dim f As Font = New Font("Arial", 12, FontStyle.Underline)
        Dim F1 As Font = New Font("Calibri", 10)
        Dim Textp As String
        Dim v_uc1 As Single
        Dim v_uc2 As Single
        Dim w_sp As Single
        Dim Mu As Single
        Dim Mnu As Single
        Dim Ms_s As Single
        Dim Ms_ns As Single
        Dim alp_cc As Single
        Dim stress As Single
        Dim stressult As Single()
        Dim loc As Single
        Dim size As SizeF
        Dim As_av As Single()
        Dim SolidBrush As New System.Drawing.SolidBrush(Color.Black)
        Dim SolidBrushBL As New System.Drawing.SolidBrush(Color.Blue)
        Dim SolidBrushG As New System.Drawing.SolidBrush(Color.Green)
        Dim SolidBrushR As New System.Drawing.SolidBrush(Color.Red)
        Dim E_r As Single
        Dim variable As Single
        Dim textup As String
        Dim textdown As String
        Dim le As Integer
        Dim ln As Integer
        Dim n As Integer
        Dim delta_s As Single
        Dim delta_ss As Single
        'new letters
        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim dx As Single
        Dim dy As Single
        'new letters end

        If p = "P" Then
            g.DrawString(Title, f, SolidBrushBL, xb, yb)
            column = -400
            row = 360
            right = w_r
        Else
            g.DrawString(Title, f, SolidBrushBL, xb, yb)
            column = 0
            row = 0
            right = g.ClipBounds.Right
        End If

        ' Called here, before any slab, prob or reinf value is read further down.
        designloads()
        yb += 20
        xb += 5
        g.DrawString("Slab Details", New Font("Arial", 10, FontStyle.Bold), SolidBrush, New Point(xb, yb))
        g.DrawString("Design Parameters", New Font("Arial", 10, FontStyle.Bold), SolidBrush, New Point(xb + lead + column, yb + row))
        Text = Form1.txt_turedek.Text
        ' The deck name is measured in the Symbol font but drawn in Calibri; that width, scaled by
        ' 1.1, sets where the thickness entries start on the same row.
        size = g.MeasureString(Text, New Font("Symbol", 10, FontStyle.Italic))
        yb += 15
        xb += 10
        g.DrawString(Text, F1, SolidBrush, New Point(xb, yb))
        xb = xb + size.Width * 1.1
        ' Sets yb to ya + 20 + 15, which is the deck-name row, so the three thicknesses sit beside
        ' the name, each 80 units further right.
        yb = ya + 20 + 15

        writedim("t", "tp", "", prob.t_tp.t, xb, yb, g)
        xb = xb + 80
        writedim("t", "wp", "", prob.t_wp.t, xb, yb, g)
        xb = xb + 80
        writedim("t", "bp", "", prob.t_bp.t, xb, yb, g)
        yb = yb + 15
        xb = xa + 15
        writedimO("D", "c", "", slab.d_c, xb, yb, g)
        yb = yb + 15
        writedimO("L", "", "", slab.span, xb, yb, g)

        yb += 17
        g.DrawString("Reinforcement", New Font("Arial", 8, FontStyle.Bold), SolidBrush, New Point(xb, yb))
        xb += 10
        loc = 0

        ' Walks reinf rows 0 to 3 and skips rows by advancing the loop variable itself. When lost
        ' = 1, row 0 is skipped; for a single span (span_type 0), row 2 is skipped. Example: lost
        ' = 1 and span_type = 0 draws rows 1 and 3 only.
        For i = 0 To 3
            If i = 0 And lost = 1 Then
                i = 1
            End If
            If i = 2 And slab.span_type = 0 Then
                i = 3
            End If
            ' yb moves down even for row 3 when its area is not positive, which leaves that line
            ' blank.
            yb += 15
            If i = 0 Then
                Textp = "td"
            ElseIf i = 1 Then
                Textp = "st,p"
            ElseIf i = 2 Then
                Textp = "st,n"
            ElseIf i = 3 Then
                Textp = "t,cc"
            Else
                Textp = ""
            End If
            ' Rows 0 to 2 each show an area with a squared unit and a depth 110 units to the
            ' right.
            If i <> 3 Then
                size = g.MeasureString(Textp, New Font("Symbol", 8, FontStyle.Italic))
                loc = size.Width
                size = g.MeasureString("A =    mm    ", New Font("Symbol", 10, FontStyle.Italic))
                loc = size.Width + loc
                size = g.MeasureString(Format(reinf(i).A, "0"), New Font("Symbol", 10, FontStyle.Italic))
                loc = size.Width + loc
                writedimA("A", Textp, "", reinf(i).A, xb, yb, g)
                writedim("  d", "", "", reinf(i).y_r, xb + 110, yb, g)
            End If
            ' Row 3 keeps the transverse bar spacing in its A field, printed as a centres value,
            ' and appears only when that value is positive.
            If i = 3 And reinf(3).A > 0 Then
                Textp = "Transverse reinforcement N10@" & Format(reinf(3).A, "0") & " mm centres."
                g.DrawString(Textp, New Font("Arial", 8, FontStyle.Regular), SolidBrush, New Point(xb, yb + 2))
            End If

        Next i
        Title = "Slab Properties"
        'slab properties
        yb += 25
        xb = xa + 5
        g.DrawString(Title, New Font("Arial", 10, FontStyle.Bold), SolidBrush, New Point(xb, yb))
        yb += 15
        xb = xa + 15
        writecapacity("f'", "c", "", slab.f_c, xb, yb, g, "MPa", 1)
        yb += 15
        writecapacity("E", "c", "", slab.E_c.s, xb, yb, g, "MPa", 1)

        yb += 15
        g.DrawString("Positive", New Font("Arial", 8, FontStyle.Bold), SolidBrush, New Point(xb, yb))
        ' row1 records the top of the Positive block so the Negative Left and Right blocks can be
        ' drawn level with it.
        row1 = yb
        yb += 15
        g.DrawString("Centre", New Font("Arial", 8, FontStyle.Italic), SolidBrush, New Point(xb + 20, yb))
        yb += 15
        xb = xa + 20
        writecapacity("k", "u", "", slab.ku, xb, yb, g, " ", 3)
        xb = xa + 20
        yb = yb + 20
        xb = xa + 20
        ' The Symbol font maps Latin letters to Greek, so "f" draws phi; 0.8 of its width moves
        ' the following entry close against it.
        Textp = "f"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width * 0.8
        ' Capacity moments are divided by 1e6 and shear by 1000 to print in the kNm and kN units
        ' shown. M_cr below is printed undivided, and I_eff multiplies it by 1e6 before comparing
        ' it with the moments passed in.
        writecapacity("M", "uo", "+", slab.M_uo / 1000000, xb, yb, g, "kNm", 1)
        yb += 20
        xb = xa + 20
        Textp = "f"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width * 0.8
        writecapacity("V", "uc", "", slab.V_uc / 1000, xb, yb, g, "kN", 1)

        xb = xa + 20
        yb += 20
        writedimI("I", "g", "+", slab.I_x.g, xb, yb, g)

        yb += 20
        writecapacity("M", "cr", "+", slab.M_cr, xb, yb, g, "kNm", 1)
        yb = yb + 20
        writedimI("I", "cr", "+", slab.I_x.s, xb, yb, g)


        yb = yb + 25
        ' Negative-moment columns appear only for continuous spans: Left at xa + 155 for any
        ' span_type other than 0, and Right further across only for span_type 1.
        If slab.span_type <> 0 Then
            yb = row1
            g.DrawString("Negative", New Font("Arial", 8, FontStyle.Bold), SolidBrush, New Point(xb + 130, yb))
            yb += 15
            g.DrawString("Left", New Font("Arial", 8, FontStyle.Italic), SolidBrush, New Point(xb + 135, yb))
            xb = xa + 155
            yb += 15
            writecapacity("k", "u", "-", slab.knlu, xb, yb, g, " ", 3)
            yb += 20
            Textp = "f"
            g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
            ' size still holds the phi width measured in the Positive block, so the offset matches
            ' the other phi entries without measuring again.
            xb = xb + size.Width * 0.8
            writecapacity("M", "uo", "-", slab.M_nluo / 1000000, xb, yb, g, "kNm", 1)
            yb += 20
            xb = xa + 155
            Textp = "f"
            g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
            size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
            xb = xb + size.Width * 0.8
            writecapacity("V", "uc", "", slab.V_uc / 1000, xb, yb, g, "kN", 1)
            xb = xa + 155
            yb += 20
            writedimI("I", "g", "-", slab.I_xln.g, xb, yb, g)
            yb += 20
            writecapacity("M", "cr", "-", slab.M_nlcr, xb, yb, g, "kNm", 1)
            yb += 20
            writedimI("I", "cr", "-", slab.I_xln.s, xb, yb, g)
            yb += 20
        End If
        If slab.span_type = 1 Then
            yb = row1
            yb += 15
            g.DrawString("Right", New Font("Arial", 8, FontStyle.Italic), SolidBrush, New Point(xb + 135, yb))
            ' xa + 155 + 130 puts the Right column 130 units to the right of the Left column.
            xb = xa + 155 + 130
            yb += 15
            writecapacity("k", "u", "-", slab.knru, xb, yb, g, " ", 3)
            yb += 20
            Textp = "f"
            g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
            xb = xb + size.Width * 0.8
            writecapacity("M", "uo", "-", slab.M_nruo / 1000000, xb, yb, g, "kNm", 1)
            yb += 20
            xb = xa + 155 + 130
            Textp = "f"

            g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
            size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
            xb = xb + size.Width * 0.8
            writecapacity("V", "uc", "", slab.V_uc / 1000, xb, yb, g, "kN", 1)
            xb = xa + 155 + 130
            yb += 20
            writedimI("I", "g", "-", slab.I_xrn.g, xb, yb, g)
            yb += 20
            writecapacity("M", "cr", "-", slab.M_nrcr, xb, yb, g, "kNm", 1)
            yb += 20
            writedimI("I", "cr", "-", slab.I_xrn.s, xb, yb, g)
            yb += 20
        End If

        'slab properties end begin deflection
        xb = xa
        yb += 20
        xb += 10
        ' Moves to the Design Parameters column with the same lead, column and row offsets as its
        ' heading; ya + 42 places G just below that heading.
        xb = xa + lead + 10 + column
        yb = ya + 42 + row
        writecapacity("G", "", "", slab.G, xb, yb, g, "kPa", 1)
        yb += 15
        writecapacity("Q", "", "", slab.Q, xb, yb, g, "kPa", 1)
        yb += 20
        ' The construction-stage moment and bottom plate stress are shown only when lost = 0.
        If lost = 0 Then
            writecapacity("M", "g", "*", slab.Ms_gu / 1000000, xb, yb, g, "kNm/m", 1)
            Title = "(stress in bottom plate = " & Format(mps_f, "0") & " MPa.)"
            g.DrawString(Title, New Font("Arial", 8, FontStyle.Regular), SolidBrush, New Point(xb + 110, yb))
            yb += 20
        End If

        ' Each span type picks an elastic coefficient on w L^4 / (E I_eff): 5/384 for a single
        ' span and 1/384 for an internal span. Every branch copies the same four slab moments.
        If slab.span_type = 0 Then
            Text = "Single span"
            Mu = slab.Ms_u
            Mnu = slab.Ms_nu
            Ms_s = slab.Ms_s
            Ms_ns = slab.Ms_ns
            ' alp_cc is short-term stiffness over creep stiffness, minus one. For example, E I_eff
            ' of 3 units for "s" against 1 unit for "cr" gives 2, so delta_ss becomes twice
            ' delta_s.
            alp_cc = slab.E_c.s * I_eff(0, "s", Ms_s, Ms_ns) / slab.E_c.cr / I_eff(0, "cr", Ms_s, Ms_ns) - 1
            w_sp = 5 / 384 * slab.ws * slab.span ^ 4 / slab.E_c.s / I_eff(0, "s", Ms_s, Ms_ns)
            delta_s = w_sp
            delta_ss = delta_s * alp_cc
        ElseIf slab.span_type = 1 Then
            Text = "Continuous internal span"
            Mu = slab.Ms_u
            Mnu = slab.Ms_nu
            Ms_s = slab.Ms_s
            Ms_ns = slab.Ms_ns
            alp_cc = slab.E_c.s * I_eff(1, "s", Ms_s, Ms_ns) / slab.E_c.cr / I_eff(1, "cr", Ms_s, Ms_ns) - 1

            w_sp = 1 / 384 * slab.ws * slab.span ^ 4 / slab.E_c.s / I_eff(1, "s", Ms_s, Ms_ns)
            delta_s = w_sp
            delta_ss = delta_s * alp_cc
        Else
            Text = "Continuous external span"
            Mu = slab.Ms_u
            Mnu = slab.Ms_nu
            Ms_s = slab.Ms_s
            Ms_ns = slab.Ms_ns
            alp_cc = slab.E_c.s * I_eff(2, "s", Ms_s, Ms_ns) / slab.E_c.cr / I_eff(2, "cr", Ms_s, Ms_ns) - 1

            ' Expanding the bracket with half-span L/2 gives L^3 - 0.75 L^3 + 0.25 L^3 = 0.5 L^3.
            ' So w_sp = w (L/2)(0.5 L^3) / (48 E I) = 2/384 of w L^4 / (E I), which lies between
            ' the internal and single-span coefficients.
            w_sp = (1 / 48 * slab.ws * slab.span / 2 / slab.E_c.s / I_eff(2, "s", Ms_s, Ms_ns) * (slab.span ^ 3 - 3 * slab.span * (slab.span / 2) ^ 2 + 2 * (slab.span / 2) ^ 3))
            delta_s = w_sp
            delta_ss = delta_s * alp_cc
        End If

        ' Stored on slab, so drawing the sheet also updates slab.alp_cc.
        slab.alp_cc = alp_cc

        ' Shrinkage deflection from a uniform curvature is L^2 / 8 times curv. For example, span
        ' 3000 with curv 1e-6 gives 1.125 mm.
        E_r = slab.span ^ 2 / 8 * slab.curv
        g.DrawString(Text, New Font("Arial", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        yb += 20
        g.DrawString("Design Details", New Font("Arial", 10, FontStyle.Bold), SolidBrush, New Point(xb - 5, yb))
        xb += 10
        yb += 20
        g.DrawString("Ultimate Limit State", New Font("Arial", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))

        Text = "(1.2G + 1.5Q)"
        size = g.MeasureString(Text, New Font("Arial", 8, FontStyle.Italic))
        ' right - size.Width right-aligns the load combination against the edge chosen at the top.
        ' The width is measured in italic, although the text is drawn regular.
        g.DrawString(Text, New Font("Arial", 8, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Blue), New Point(right - size.Width, yb))
        xb += 10
        yb += 20
        writecapacity("M", "", "*+", Mu / 1000000, xb, yb, g, "kNm/m", 1)
        ' Utilisation Mu / M_uo is printed green below 1 and red otherwise, so equality counts as
        ' insufficient. For example, 12e6 against 15e6 prints "0.80 < 1 OK".
        If Mu < slab.M_uo Then
            g.DrawString(Format(Mu / slab.M_uo, "0.00") & " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), SolidBrushG, New Point(xb + 120, yb))
        Else
            g.DrawString(Format(Mu / slab.M_uo, "0.00") & " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), SolidBrushR, New Point(xb + 120, yb))
        End If
        ' The hogging check appears only when Mnu > 0 and is compared only against the left
        ' negative capacity.
        If Mnu > 0 Then
            yb += 15
            writecapacity("M", "", "*-", Mnu / 1000000, xb, yb, g, "kNm/m", 1)
            If Mnu < slab.M_nluo Then
                g.DrawString(Format(Mnu / slab.M_nluo, "0.00") & " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), SolidBrushG, New Point(xb + 120, yb))
            Else
                g.DrawString(Format(Mnu / slab.M_nluo, "0.00") & " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), SolidBrushR, New Point(xb + 120, yb))
            End If
        End If
        xb += -10
        yb += 20
        g.DrawString("Serviceability Limit State", New Font("Arial", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))

        ' cie_s is the live-load factor of the serviceability combination, printed to one decimal.
        Text = "(G + " & Format(cie_s, "0.0") & "Q)"
        size = g.MeasureString(Text, New Font("Arial", 8, FontStyle.Italic))
        g.DrawString(Text, New Font("Arial", 8, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Blue), New Point(right - size.Width, yb))

        xb += 10
        yb += 20

        writecapacity("M", "", "*+", Ms_s / 1000000, xb, yb, g, "kNm/m", 1)
        ' Whether the negative serviceability moment is printed depends on the ultimate Mnu, not
        ' on Ms_ns.
        If Mnu > 0 Then
            yb += 15
            writecapacity("M", "", "*-", Ms_ns / 1000000, xb, yb, g, "kNm/m", 1)
        End If

        yb += 20
        xb += -10
        g.DrawString("Slab Deflection by Simplified Calculation", New Font("Arial", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))

        Text = "AS2327 2.8.3"
        size = g.MeasureString(Text, New Font("Arial", 8, FontStyle.Italic))
        g.DrawString(Text, New Font("Arial", 8, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Blue), New Point(right - size.Width, yb))
        xb += 10
        yb += 15
        Textp = "d"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width * 0.8
        ' Total deflection is the short-term part plus creep plus shrinkage, and span over that
        ' total gives the "1 in N" figure. For example, 3000 / 12 prints "(1 in 250)".
        writecapacity("", "", "", (delta_s + delta_ss + E_r), xb, yb, g, "mm", 1)
        Text = "(1 in " & Format(slab.span / (delta_s + E_r + delta_ss), "0") & ")"
        g.DrawString(Text, New Font("Arial", 8, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb + 100, yb))
        ' For span types 0 to 2, this call gets the same moments as the branch above, since Ms_s
        ' and Ms_ns were copied from slab, so it shows the stiffness behind delta_s.
        writedimI("I", "eff", "", I_eff(slab.span_type, "s", slab.Ms_s, slab.Ms_ns), xb + 100, yb + 15, g)
        yb += 15
        ' xb steps back by 0.8 of the delta width and forward by its full width, so this entry
        ' sits slightly further right than the total above.
        xb = xb - size.Width * 0.8
        Textp = "d"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width
        writecapacity("", "0", "", delta_s, xb, yb, g, "mm", 1)
        yb += 15
        xb = xb - size.Width * 0.8
        Textp = "d"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width * 0.8
        writecapacity("", "cr", "", delta_ss, xb, yb, g, "mm", 1)
        ' Symbol-font "j" and "a" draw Greek symbols for the creep coefficient e_cc and for
        ' alp_cc, at fixed offsets of 100 and 175 from the value column.
        Textp = "j"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb + 100, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        writecapacity("", "cc", "", slab.e_cc, xb + 100 + size.Width, yb, g, "", 2)
        Textp = "a"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb + 100 + 75, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        writecapacity("", "cc", "", alp_cc, xb + 100 + 75 + size.Width, yb, g, "", 2)
        xb = xb - size.Width * 0.8
        yb += 15
        Textp = "d"
        g.DrawString(Textp, New Font("Symbol", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(xb, yb))
        size = g.MeasureString(Textp, New Font("Symbol", 10, FontStyle.Italic))
        xb = xb + size.Width * 0.8
        writecapacity("", "sh", "", E_r, xb, yb, g, "mm", 1)


    End Sub
    ''' <summary>
    ''' Draws the symbol with its subscript and superscript, then "= value unit" in Calibri. The
    ''' value starts after the symbol width plus 0.8 of the wider of the subscript and superscript.
    ''' sig 2 or 3 gives that many decimals, 0 gives none, and any other value gives one; for
    ''' example, 0.1234 with sig 3 prints "= 0.123".
    ''' </summary>
    Public Sub writecapacity(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics, ByVal unit As String, ByVal sig As Single)
        'write text, including subscript and superscrpt below point on page
        'Textp=main text, Subtext=subscript text, result
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        ' When the measured height is zero, 16.4 is used so the subscript and superscript offsets
        ' still move off the baseline.
        If size.Height = 0 Then size.Height = 16.4
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        Dim sizeup As SizeF = g.MeasureString(textup, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        Dim space As Single = 0.8 * Math.Max(sizedn.Width, sizeup.Width)
        If sig = 2 Then
            Textp = ("= " & Format(Result, "0.00") & " " & unit)
        ElseIf sig = 3 Then
            Textp = ("= " & Format(Result, "0.000") & " " & unit)
        ElseIf sig = 0 Then
            Textp = ("= " & Format(Result, "0") & " " & unit)
        Else
            Textp = ("= " & Format(Result, "0.0") & " " & unit)
        End If
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x + size.Width + space, y))
    End Sub
    ''' <summary>
    ''' Draws only the symbol with its subscript and superscript, measured the same way as in
    ''' writecapacity, and no value.
    ''' </summary>
    Public Sub writevert(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal x As Single, ByVal y As Single, ByVal g As Graphics, ByVal unit As String)
        'write text, including subscript and superscrpt below point on page
        'Textp=main text, Subtext=subscript text, result
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        If size.Height = 0 Then size.Height = 16.4
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        Dim sizeup As SizeF = g.MeasureString(textup, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        Dim space As Single = Math.Max(sizedn.Width, sizeup.Width)
    End Sub
    ''' <summary>
    ''' The value starts at 0.9 of the symbol width plus 0.9 of the subscript width; the superscript
    ''' width is not counted. A result of exactly 0.75 prints two decimals ("= 0.75 mm"), while any
    ''' other prints one (0.8 gives "= 0.8 mm").
    ''' </summary>
    Public Sub writedim(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics)
        'write text, including subscript and superscrpt below point on page a=b+3in+c
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        If Result = 0.75 Then
            Textp = ("= " & Format(Result, "0.00") & " mm")
        Else
            Textp = ("= " & Format(Result, "0.0") & " mm")
        End If
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x + size.Width * 0.9 + sizedn.Width * 0.9, y))
    End Sub
    ''' <summary>
    ''' After drawing the value, the value string is measured so suptext can place a raised 2 at x +
    ''' 1 + 0.9 of that width, which turns the trailing mm into a squared unit.
    ''' </summary>
    Public Sub writedimA(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics)
        'write square millimetres
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)

        Textp = ("= " & Format(Result, "0.0") & " mm")
        x += size.Width * 1.0 + sizedn.Width * 1.0
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Calibri", 10, FontStyle.Regular))

        suptext("2", size, x + 1, y, 0.2, g)

    End Sub
    ''' <summary>
    ''' Same layout as writedimA, with kg/m followed by a raised 2.
    ''' </summary>
    Public Sub writedimM(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics)
        'write kg/m squared
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        Textp = ("= " & Format(Result, "0.0") & " kg/m")
        x += size.Width * 1.0 + sizedn.Width * 1.0
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Calibri", 10, FontStyle.Regular))
        suptext("2", size, x + 1, y, 0.2, g)

    End Sub
    ''' <summary>
    ''' Prints the value in exponent form, followed by mm and a raised 4 placed from x + 2 plus 0.9
    ''' of the value width.
    ''' </summary>
    Public Sub writedimI(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics)
        'write (m/m)^4 
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        Textp = ("= " & Format(Result, "##0.0E+0") & " mm")
        x += size.Width * 1.0 + sizedn.Width * 1.0
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Calibri", 10, FontStyle.Regular))
        suptext("4", size, x + 2, y, 0.2, g)
    End Sub

    ''' <summary>
    ''' Whole-number variant with a leading space; the value starts at the full symbol width plus
    ''' the subscript width.
    ''' </summary>
    Public Sub writedimO(ByVal Textp As String, ByVal textdown As String, ByVal textup As String, ByVal Result As Single, ByVal x As Single, ByVal y As Single, ByVal g As Graphics)
        'write text, including subscript and superscrpt below point on page a=b+3in+c
        Dim size As SizeF
        g.DrawString(Textp, New Font("Times New Roman", 10, FontStyle.Italic), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        size = g.MeasureString(Textp, New Font("Times New Roman", 10, FontStyle.Italic))
        Dim sizedn As SizeF = g.MeasureString(textdown, New Font("Times New Roman", 8, FontStyle.Italic))
        subtext(textdown, size, x, y, 0.3, g)
        suptext(textup, size, x, y, 0.2, g)
        Textp = (" = " & Format(Result, "0") & " mm")
        g.DrawString(Textp, New Font("Calibri", 10, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x + size.Width + sizedn.Width, y))
    End Sub

    ''' <summary>
    ''' The subscript starts 0.6 of the symbol width across and drops by adj times its height.
    ''' Callers pass 0.3, so a height of 16.4 drops it by about 4.9.
    ''' </summary>
    Sub subtext(ByVal text As String, ByVal size As SizeF, ByVal x As Single, ByVal y As Single, ByVal adj As Single, ByVal g As Graphics)
        x = x + size.Width * 0.6
        y = y + size.Height * adj
        g.DrawString(text, New Font("Calibri", 8, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        y = y - size.Height * adj
    End Sub
    ''' <summary>
    ''' The superscript starts 0.9 of the width across and rises by adj times the height. With 0.2
    ''' and 16.4, it rises by about 3.3.
    ''' </summary>
    Sub suptext(ByVal text As String, ByVal size As SizeF, ByVal x As Single, ByVal y As Single, ByVal adj As Single, ByVal g As Graphics)
        x = x + size.Width * 0.9
        y = y - size.Height * adj
        g.DrawString(text, New Font("Calibri", 8, FontStyle.Regular), New System.Drawing.SolidBrush(Color.Black), New Point(x, y))
        y = y + size.Height * adj
    End Sub
    ''' <summary>
    ''' At each section, the effective second moment is I_low + (I_high - I_low)(M_cr / M)^3, capped
    ''' at I_high. A state of "cr" uses the cr and gcr pair, and any other string uses the s and g
    ''' pair. Cracking moments are multiplied by 1e6 to match the moments passed in. Example: M_cr
    ''' 10 with M_ss 20e6 gives a ratio of 0.5 and a cube of 0.125, so the result is I_s + 0.125
    ''' (I_g - I_s).
    ''' </summary>
    Public Function I_eff(ByVal type As Integer, ByVal state As String, ByVal M_ss As Single, ByVal M_nss As Single) As Single
        If type = 0 Then
            'Single Span
            If state = "cr" Then
                Return (Math.Min(slab.I_x.cr + (slab.I_x.gcr - slab.I_x.cr) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.gcr))
            Else
                Return (Math.Min(slab.I_x.s + (slab.I_x.g - slab.I_x.s) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.g))
            End If
        ElseIf type = 1 Then
            'Continuous Span internal
            If state = "cr" Then
                ' An internal span weights midspan by 1/2 and each support by 1/4; both supports
                ' use the same M_nss against their own cracking moments.
                Return (Math.Min(slab.I_x.cr + (slab.I_x.gcr - slab.I_x.cr) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.gcr) / 2 + Math.Min(slab.I_xln.cr + (slab.I_xln.gcr - slab.I_xln.cr) * (slab.M_nlcr * 1000000 / M_nss) ^ 3, slab.I_xln.gcr) / 4 + Math.Min(slab.I_xrn.cr + (slab.I_xrn.gcr - slab.I_xrn.cr) * (slab.M_nrcr * 1000000 / M_nss) ^ 3, slab.I_xrn.gcr) / 4)
            Else
                Return (Math.Min(slab.I_x.s + (slab.I_x.g - slab.I_x.s) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.g) / 2 + Math.Min(slab.I_xln.s + (slab.I_xln.g - slab.I_xln.s) * (slab.M_nlcr * 1000000 / M_nss) ^ 3, slab.I_xln.g) / 4 + Math.Min(slab.I_xrn.s + (slab.I_xrn.g - slab.I_xrn.s) * (slab.M_nrcr * 1000000 / M_nss) ^ 3, slab.I_xrn.g) / 4)
            End If
        ElseIf type = 2 Then
            'Continuous Span external
            If state = "cr" Then
                ' An external span weights midspan and the left support by 1/2 each.
                Return (Math.Min(slab.I_x.cr + (slab.I_x.gcr - slab.I_x.cr) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.gcr) / 2 + Math.Min(slab.I_xln.cr + (slab.I_xln.gcr - slab.I_xln.cr) * (slab.M_nlcr * 1000000 / M_nss) ^ 3, slab.I_xln.gcr) / 2)
            Else
                Return (Math.Min(slab.I_x.s + (slab.I_x.g - slab.I_x.s) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.g) / 2 + Math.Min(slab.I_xln.s + (slab.I_xln.g - slab.I_xln.s) * (slab.M_nlcr * 1000000 / M_nss) ^ 3, slab.I_xln.g) / 2)
            End If
        Else
            ' Any other type shows a warning and then returns the single-span value.
            MsgBox("warning slab type not found", MsgBoxStyle.AbortRetryIgnore)
            Return (Math.Min(slab.I_x.s + (slab.I_x.g - slab.I_x.s) * (slab.M_cr * 1000000 / M_ss) ^ 3, slab.I_x.g))
        End If
    End Function
End Module
