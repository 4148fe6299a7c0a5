''' <summary>
''' Draws a formwork results sheet onto a Graphics surface from the origin (xb, yb): deck details
''' and panel properties down the left, design parameters and loads on the right, then a
''' design-details block chosen by the global no_props. It calls designloads first and then reads
''' the shared prob and slab records and Form1 controls, so those must be filled before the call.
''' Positions are tracked by hand in X and Y, with jumps back up the page to start a second column.
''' The single-prop case also overwrites slab.Ms_cu and slab.Vs_cu. yend returns a Y below the last
''' line so the caller can keep drawing.
''' </summary>
Module formworkcalcs
    Sub formresults(ByVal g As Graphics, ByVal yb As Single, ByVal xb As Single, ByVal p As String, Optional ByRef yend As Single = 0)
        Dim Message As String = "Formwork Results"
        Dim Y = yb
        Dim X = xb
        Dim Heading As Font = New Font("Arial", 12, FontStyle.Underline)
        Dim SubHeading As Font = New Font("Calibri", 10)
        Dim writingBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim MyCurrBrush As SolidBrush = New SolidBrush(Color.Blue)
        Dim MyBrushOK As SolidBrush = New SolidBrush(Color.Green)
        Dim MyBrushNOK As SolidBrush = New SolidBrush(Color.Red)
        Dim s As String
        Dim sym As String
        Dim msize As SizeF

        ' Passing "P" skips the title, yet the content below still starts 20 below yb.
        If p <> "P" Then
            g.DrawString(Message, Heading, MyCurrBrush, X, Y)
        End If
        ' Refreshes the loads before any slab or prob value below is read.
        designloads()

        Y += 20
        X += 5
        g.DrawString("Deck Details", New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X, Y))
        g.DrawString("Design Parameters", New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X + 300, Y))

        Message = Form1.txt_turedek.Text
        msize = g.MeasureString(Message, New Font("Symbol", 10, FontStyle.Italic))
        Y += 15
        X += 10
        g.DrawString(Message, SubHeading, writingBrush, New Point(X, Y))
        ' The deck name's width, measured in the Symbol font and padded by 10%, sets where the
        ' thickness column starts.
        X += (msize.Width * 1.1)
        ' Y returns to the deck-name row (yb + 35) so the three thicknesses line up beside it.
        Y = yb + 20 + 15

        writedim("t", "tp", "", prob.t_tp.t, X, Y, g)
        Y += 15
        writedim("t", "wp", "", prob.t_wp.t, X, Y, g)
        Y += 15
        writedim("t", "bp", "", prob.t_bp.t, X, Y, g)

        Y += 20
        X = xb + 15
        ' The weight shown is prob.g_sw scaled by 1000 / Main.g.
        writedimM("Weight", "", "", prob.g_sw * 1000 / Main.g, X, Y, g)
        Y += 20
        writedimO("D", "c", "", slab.d_c, X, Y, g)
        Y += 15
        writedimO("L", "", "", slab.span, X, Y, g)


        Message = "Panel Properties"
        Y += 25
        X = xb + 5
        g.DrawString(Message, New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X, Y))

        Y += 15
        X = xb + 15
        writedimA("A", "tp", "", prob.t_tp.A, X, Y, g)
        Y += 15
        writedimA("A", "wp", "", prob.t_wp.A, X, Y, g)
        Y += 15
        writedimA("A", "bp", "", prob.t_bp.A, X, Y, g)

        Y += 25
        writedim("y", "p", "", prob.y_b, X, Y, g)
        Y += 15
        writedimI("I", "p", "", prob.I_x, X, Y, g)

        Y += 25
        sym = "f"
        g.DrawString(sym, New Font("Symbol", 10, FontStyle.Italic), New SolidBrush(Color.Black), New Point(X, Y))
        msize = g.MeasureString(sym, New Font("Symbol", 10, FontStyle.Italic))
        X += (msize.Width * 0.8)
        ' In the Symbol font "f" prints as φ, and X steps past 80% of its width so the label
        ' follows it; the capacity is 0.9 times the smaller of Z_n and Z_p, divided by 10^6.
        writecapacity("M", "up", "", 0.9 * Math.Min(prob.Z_n, prob.Z_p) / 10 ^ 6, X, Y, g, "kNm", 1)
        X = xb + 15
        Y += 15
        sym = "f"
        g.DrawString(sym, New Font("Symbol", 10, FontStyle.Italic), New SolidBrush(Color.Black), New Point(X, Y))
        msize = g.MeasureString(sym, New Font("Symbol", 10, FontStyle.Italic))
        X += (msize.Width * 0.8)
        writecapacity("V", "up", "", prob.V_up / 1000, X, Y, g, "kN", 1)

        Y += 15

        X = xb

        Y += 20
        X += 10
        ' prob.Type picks the panel-arrangement text, and type 8 or any other unlisted value gives
        ' the error text; s is drawn later, below the design moment.
        If prob.Type = 1 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-solid/Truss-solid)"
        ElseIf prob.Type = 2 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-voided/Truss-voided)" '"Truss-voided/Truss-voided"
        ElseIf prob.Type = 3 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-solid/Infill-solid)" '"Truss-solid/Infill-solid"
        ElseIf prob.Type = 4 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-voided/Infill-solid)" '"Truss-voided/Infill-solid"
        ElseIf prob.Type = 5 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-solid/Truss-solid/Infill-solid)" '"Truss-solid/Truss-solid/Infill-solid"
        ElseIf prob.Type = 6 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-voided/Infill-voided)" '"Truss-voided/Infill-voided"
        ElseIf prob.Type = 7 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre Truss-voided/Truss-voided/Infill-voided)" '"Truss-voided/Truss-voided/Infill-voided"
        ElseIf prob.Type = 9 Then
            s = "   (" + Format(slab.space, "0.00") + " panels/metre PremierDek)"
        Else
            s = "Decking Definition Error"
        End If

        ' Jumps back up to the right column (xb + 310, yb + 42) for the picture and the design
        ' parameters.
        X = xb + 310
        Y = yb + 42
        g.DrawImage(Form1.PictureBox4.Image, X + 30, Y, 150, 42)
        X = xb + 310
        Y = yb + 42 + 45
        sym = "f"
        g.DrawString(sym, New Font("Symbol", 10, FontStyle.Italic), New SolidBrush(Color.Black), New Point(X, Y))
        msize = g.MeasureString(sym, New Font("Symbol", 10, FontStyle.Italic))
        X += (msize.Width * 0.8)
        writecapacity("M", "u", "+", prob.M_u / 10 ^ 6, X, Y, g, "kNm/m", 1)
        Y += 15
        g.DrawString(s, New Font("Arial", 9, FontStyle.Regular), writingBrush, New Point(X, Y))

        Y += 20
        writecapacity("G", "ss", "", prob.g_sw, X, Y, g, "kPa", 1)
        Y += 15
        ' G_sc is the slab self weight less the decking's own weight shown as G_ss.
        writecapacity("G", "sc", "", slab.g_sw - prob.g_sw, X, Y, g, "kPa", 1)
        Y += 15
        writecapacity("Q", "", "", slab.Q_s3, X, Y, g, "kPa", 1)
        Y += 20


        ' After the Q row Y is yb + 172; stepping back 50 puts w_s on the G_ss row and w_u on the
        ' G_sc row, 150 to the right.
        Y -= 50
        X += 150
        writecapacity("w", "s", "", 1.0 * slab.g_sw, X, Y, g, "kPa", 1)
        Y += 15
        ' Factored load 1.25G + 1.5Q; e.g. g_sw 3 and Q 1 give 5.25 kPa.
        writecapacity("w", "u", "", 1.25 * slab.g_sw + 1.5 * slab.Q_s3, X, Y, g, "kPa", 1)


        Y += 20

        Y += 20
        X -= 150
        If no_props = 0 Then
            s = "Design Details - Un-Propped Construction"
        ElseIf no_props = 1 Then
            s = "Design Details - Single Central Prop"
        ElseIf no_props = 2 Then
            s = "Design Details - Two Props"
        ElseIf no_props = 3 Then
            s = "Design Details - Continuous Support"
        End If
        g.DrawString(s, New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X - 10, Y))
        Y += 20

        If no_props = 0 Then
            writecapacity("M", "", "*", slab.Ms_cu / 10 ^ 6, X, Y, g, "kNm/m", 1)
            ' A ratio under 1 prints in green, while equal values fall to the red branch.
            If slab.Ms_cu < prob.M_u Then
                g.DrawString(Format(slab.Ms_cu / prob.M_u, "0.00") + " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), MyBrushOK, New Point(X + 120, Y))
            Else
                g.DrawString(Format(slab.Ms_cu / prob.M_u, "0.00") + " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), MyBrushNOK, New Point(X + 120, Y))
            End If
            Y += 20

            writecapacity("V", "", "*", slab.Vs_cu / 1000, X, Y, g, "kN", 1)
            If slab.Vs_cu < prob.V_u Then
                g.DrawString(Format(slab.Vs_cu / prob.V_u, "0.00") + " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), MyBrushOK, New Point(X + 120, Y))
            Else
                g.DrawString(Format(slab.Vs_cu / prob.V_u, "0.00") + " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), MyBrushNOK, New Point(X + 120, Y))
            End If

            Y += 25
            g.DrawString("Serviceability - Wet Concrete", New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X - 10, Y))
            Y += 20
            writecapacity("M", "s", "*", slab.Ms_cs / 10 ^ 6, X, Y, g, "kNm/m", 1)
            X += 150
            sym = "d"
            g.DrawString(sym, New Font("Symbol", 10, FontStyle.Italic), New SolidBrush(Color.Black), New Point(X, Y))
            msize = g.MeasureString(sym, New Font("Symbol", 10, FontStyle.Italic))
            X += (msize.Width * 0.8)
            writecapacity("", "", "", slab.dc3, X, Y, g, "mm", 1)
            X -= msize.Width * 0.8

            ' X here is xb + 460 plus the φ offset, so subtracting 450 brings it back to the left
            ' column.
            If QA = True And Form1.Button2.Visible = True Then
                X = X - 150 - 300
                Y += 40
                g.DrawString("Product Manufacture", New Font("Arial", 10, FontStyle.Bold), writingBrush, New Point(X - 10, Y))
                Y += 20
                ' Precamber rounds dc3 to the nearest 5 mm, e.g. 23 gives 25; Math.Round sends
                ' exact halves to even, so 22.5 gives 20.
                writecapacity("Precamber", "", "", Math.Round(slab.dc3 / 5, 0) * 5, X, Y, g, "mm", 0)
                Y += 20
                writecapacity("Q", "A", "", slab.Q_A, X, Y, g, "kg", 0)
                X += 150
                sym = "d"
                g.DrawString(sym, New Font("Symbol", 10, FontStyle.Italic), New SolidBrush(Color.Black), New Point(X, Y))
                msize = g.MeasureString(sym, New Font("Symbol", 10, FontStyle.Italic))
                X += (msize.Width * 0.8)
                writecapacity("", "t", "", slab.dqa, X, Y, g, "mm", 0)
                X -= msize.Width * 0.8
            End If
        ElseIf no_props = 1 Then
            Dim momload, proploa As Single
            ' Inverts δ = 5wL⁴/(384EI) with E = 195000 and I = 0.75·I_x·space to find the uniform
            ' load whose deflection equals pre_camb.
            momload = pre_camb / 5 * 384 / (slab.span ^ 4) * 195000 * slab.space * 0.75 * prob.I_x
            ' The rest of wsp is carried as two equal spans of span/2, whose middle reaction 10/8
            ' · w · span/2 goes to the prop, then is divided by 1000.
            proploa = 10 * (slab.wsp - momload) * slab.span / 2 / 8 / 1000
            s = " Load required to negate " + Format(pre_camb, "0") + "mm pre-camber is " + Format(momload, "0.0") + " kPa."
            g.DrawString(s, New Font("Arial", 10, FontStyle.Regular), writingBrush, New Point(X, Y))
            Y += 15
            s = " remaining load (" + Format(-momload + slab.wsp, "0.0kPa") + ") tranfered to prop is " + Format(proploa, "0.0") + " kN."
            g.DrawString(s, New Font("Arial", 10, FontStyle.Regular), writingBrush, New Point(X, Y))
            Y += 15
            Y += 5
            ' Overwrites the shared slab.Ms_cu with the simple-span moment span²/8 from the
            ' camber-balancing load alone.
            slab.Ms_cu = slab.span ^ 2 / 8 * momload
            writecapacity("M", "", "*", slab.Ms_cu / 10 ^ 6, X, Y, g, "kNm/m", 1)
            If slab.Ms_cu < prob.M_u Then
                g.DrawString(Format(slab.Ms_cu / prob.M_u, "0.00") + " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), MyBrushOK, New Point(X + 120, Y))
            Else
                g.DrawString(Format(slab.Ms_cu / prob.M_u, "0.00") + " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), MyBrushNOK, New Point(X + 120, Y))
            End If
            Y += 20

            ' Shear adds the simple-span end reaction of momload to the two-span end reaction 3/8
            ' · w · span/2 of the remaining load, and slab.Vs_cu is overwritten as well.
            slab.Vs_cu = slab.span / 2 * momload + 3 * (slab.wsp - momload) / 8 * slab.span / 2
            writecapacity("V", "", "*", slab.Vs_cu / 1000, X, Y, g, "kN", 11)
            If slab.Vs_cu < prob.V_u Then
                g.DrawString(Format(slab.Vs_cu / prob.V_u, "0.00") + " < 1 OK", New Font("Calibri", 10, FontStyle.Regular), MyBrushOK, New Point(X + 120, Y))
            Else
                g.DrawString(Format(slab.Vs_cu / prob.V_u, "0.00") + " > 1 Insufficent Capacity", New Font("Calibri", 10, FontStyle.Bold), MyBrushNOK, New Point(X + 120, Y))
            End If
            Y += 25

        End If

        ' A 40 gap keeps the caller's next section clear of this one.
        yend = Y + 40

    End Sub

End Module
