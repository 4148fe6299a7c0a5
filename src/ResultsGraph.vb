Module ResultsGraph
    ''' <summary>
    ''' Draws the graph that the Ref flags pick inside the box (x, y, w, h): Ref(0) design actions,
    ''' Ref(1) stresses, Ref(2) deflections or Ref(5) fire design, for the formwork stage (Ref(3))
    ''' or the composite stage (Ref(4)). Fire design is always the composite stage. p = "S" also
    ''' draws the six selectors along the top and stores their rectangles in Ref, which the
    ''' Picture_Results mouse handlers read; p = "P" draws the graph alone, below the first line,
    ''' where the printed pages write the panel's caption.
    ''' </summary>
    Sub formgraphresults(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal p As String)
        Dim n As Integer = 50
        Dim capfont As New Font("Arial", 10, FontStyle.Bold)
        Dim smallfont As New Font("Arial", 8)
        Dim top As Single = If(p = "P", y + capfont.GetHeight(g), y)

        If p = "S" Then
            ' Captions in screen order, each with the Ref index it switches.
            Dim order() As Integer = {0, 1, 2, 5, 3, 4}
            Dim captions() As String = {"Design Actions", "Stresses", "Deflections", "Fire Design", "Formwork Stage", "Composite"}
            Dim cx As Single = x + 10
            Dim size As SizeF
            For k As Integer = 0 To 5
                size = g.MeasureString(captions(k), capfont)
                Ref(order(k)).x = cx
                Ref(order(k)).y = y + 5
                Ref(order(k)).width = size.Width
                Ref(order(k)).height = size.Height
                If Ref(order(k)).swt Then
                    g.FillRectangle(Brushes.LightSteelBlue, cx, y + 5, size.Width, size.Height)
                    g.DrawString(captions(k), capfont, Brushes.Black, cx, y + 5)
                Else
                    g.DrawString(captions(k), capfont, Brushes.Gray, cx, y + 5)
                End If
                ' A wider gap parts the graph selectors from the stage selectors.
                cx += size.Width + If(k = 3, 50, 15)
            Next
            top = y + 5 + size.Height + 10
            g.DrawLine(Pens.LightGray, x, top - 5, x + w, top - 5)
        End If

        Dim stage As Integer = If(Ref(3).swt And Not Ref(5).swt, 1, 2)
        Dim span As Single = momcht(stage, n).x
        Dim vals(2, n) As Single
        Dim names(2) As String
        Dim count As Integer = 2
        Dim unit As String = "kNm/m"
        Dim i As Integer

        If Ref(1).swt Then
            unit = "MPa"
            names(0) = "Top fibre"
            names(1) = "Bottom fibre"
            For i = 0 To n
                vals(0, i) = stresscht(stage, i).yu
                vals(1, i) = stresscht(stage, i).ys
            Next
        ElseIf Ref(2).swt Then
            ' The service moment over E.I integrated twice from the left support; taking off the
            ' chord to the right end leaves both supports at zero and the sag positive. E.I is the
            ' one that designloads (slab.dc3) and Compresults (delta_s) use for the stage.
            Dim EI, slope, before, dx As Single
            If stage = 1 Then
                EI = E_s * prob.I_x * slab.space * If(prob.Type = 9, 1, 0.75)
            Else
                EI = slab.E_c.s * I_eff(slab.span_type, "s", slab.Ms_s, slab.Ms_ns)
            End If
            dx = span / n
            For i = 1 To n
                before = slope
                slope += (momcht(stage, i - 1).ys + momcht(stage, i).ys) / 2 / EI * dx
                vals(0, i) = vals(0, i - 1) + (before + slope) / 2 * dx
            Next
            For i = 0 To n
                vals(0, i) = vals(0, n) * i / n - vals(0, i)
            Next
            unit = "mm"
            names(0) = "Deflection"
            count = 1
        ElseIf Ref(5).swt Then
            names(0) = "Fire load M*f"
            names(1) = "Capacity Muf"
            names(2) = "Capacity -Mnluo"
            ' A simple span has no hogging moment to check.
            If slab.span_type <> 0 Then count = 3
            For i = 0 To n
                vals(0, i) = momcht(2, i).yf / 10 ^ 6
                vals(1, i) = slab.M_uf / 10 ^ 6
                vals(2, i) = -slab.M_nluo / 10 ^ 6
            Next
        Else
            names(0) = "Ultimate M*"
            names(1) = "Service Ms"
            For i = 0 To n
                vals(0, i) = momcht(stage, i).yu / 10 ^ 6
                vals(1, i) = momcht(stage, i).ys / 10 ^ 6
            Next
        End If

        ' Scale to the largest values, with zero always in view.
        Dim vmin, vmax As Single
        Dim c As Integer
        For c = 0 To count - 1
            For i = 0 To n
                If Single.IsNaN(vals(c, i)) Or Single.IsInfinity(vals(c, i)) Then vals(c, i) = 0
                vmin = Math.Min(vmin, vals(c, i))
                vmax = Math.Max(vmax, vals(c, i))
            Next
        Next
        If vmax - vmin = 0 Then vmax = 1

        Dim left As Single = x + 45
        Dim right As Single = x + w - 45
        Dim ptop As Single = top + 22
        Dim bottom As Single = y + h - 22
        Dim py = Function(v As Single) As Single
                     Return bottom - (v - vmin) / (vmax - vmin) * (bottom - ptop)
                 End Function
        Dim px = Function(k As Integer) As Single
                     Return left + k / n * (right - left)
                 End Function

        ' Zero line, supports, span along the bottom in m, and the range at the left.
        g.DrawLine(Pens.DimGray, left, py(0), right, py(0))
        g.DrawLine(Pens.LightGray, left, ptop, left, bottom)
        g.DrawLine(Pens.LightGray, right, ptop, right, bottom)
        Dim centre As New StringFormat()
        centre.Alignment = StringAlignment.Center
        For k As Integer = 0 To 4
            g.DrawString(Format(span / 1000 * k / 4, "0.0#") & If(k = 4, " m", ""), smallfont, Brushes.Black, left + k / 4 * (right - left), bottom + 4, centre)
        Next
        g.DrawString(Format(vmax, "0.0"), smallfont, Brushes.Black, x + 2, py(vmax) - 6)
        g.DrawString(Format(vmin, "0.0"), smallfont, Brushes.Black, x + 2, py(vmin) - 6)

        ' Each curve with its name and unit above the graph and its largest value beside it.
        Dim colours() As Color = {Color.Blue, Color.Red, Color.Green}
        Dim lx As Single = left
        For c = 0 To count - 1
            Dim pen As New Pen(colours(c), 2)
            If Ref(5).swt And c > 0 Then pen.DashStyle = Drawing2D.DashStyle.Dash
            Dim pts(n) As PointF
            Dim big As Integer = 0
            For i = 0 To n
                pts(i) = New PointF(px(i), py(vals(c, i)))
                If Math.Abs(vals(c, i)) >= Math.Abs(vals(c, big)) Then big = i
            Next
            g.DrawLines(pen, pts)
            Dim brush As New SolidBrush(colours(c))
            Dim label As String = names(c) & " (" & unit & ")"
            g.DrawString(label, smallfont, brush, lx, top + 4)
            lx += g.MeasureString(label, smallfont).Width + 20
            g.DrawString(Format(vals(c, big), "0.0"), smallfont, brush, pts(big).X + 3, pts(big).Y - 14)
        Next
    End Sub
End Module
