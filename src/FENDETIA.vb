''' <summary>
''' Holds two beam helpers: momdis describes the bending moment along a span with end moments and a
''' uniform load, both as closed-form key points and as a 51-point table, and R_st interpolates a
''' factor from a three-point table chosen by FLR.
''' </summary>
Module FENDETIA

    ''' <summary>
    ''' The moment is M(x) = −M1 + (M1−M2)x/L + W·x(L−x)/2e6, written as the quadratic a, b, c; x1
    ''' and x2 are its zeros (−1 each without two real roots), and xm and MM are its vertex. E.g. M1
    ''' = M2 = 0, L = 10, W = 8e6 give x1 = 0, x2 = 10, xm = 5, MM = 100. A W of zero leaves a at
    ''' zero, so the divisions by a are undefined.
    ''' </summary>
    Sub momdis(ByVal M1, ByVal M2, ByVal L, ByVal W, ByRef x1, ByRef x2, ByRef xm, ByRef MM, ByVal m)
        Dim a, b, c As Single
        a = -W / 1000000 / 2
        b = (-M2 + M1) / L + W / 1000000 * L / 2
        c = -M1

        If b ^ 2 - 4 * a * c > 0 Then
            x1 = (-b + Math.Sqrt(b ^ 2 - 4 * a * c)) / 2 / a
            x2 = (-b - Math.Sqrt(b ^ 2 - 4 * a * c)) / 2 / a
        Else
            x1 = -1
            x2 = -1
        End If
        xm = -b / 2 / a
        MM = -M1 + (-M2 + M1) / L * xm + W * xm / 2 * (L - xm) / 1000000

        ' m is filled in place over 51 columns: row 0 holds x in L/50 steps, and row 1 holds the
        ' moment there, −M1 at x = 0 and −M2 at x = L.
        m(0, 0) = 0
        m(1, 0) = -M1
        Dim i As Integer
        For i = 1 To 50
            m(0, i) = m(0, i - 1) + L / 50
            m(1, i) = -M1 + (-M2 + M1) / L * m(0, i) + W * m(0, i) / 2 * (L - m(0, i)) / 1000000
        Next
    End Sub
    Function R_st(ByVal FLR, ByVal yb)
        Dim y(0 To 2), Ca(0 To 2) As Single
        If FLR = 60 Then
            y(0) = 10 : Ca(0) = 0
            y(1) = 25 : Ca(1) = 0.6
            y(2) = 50 : Ca(2) = 1
        ElseIf FLR = 90 Then
            y(0) = 15 : Ca(0) = 0
            y(1) = 40 : Ca(1) = 0.6
            y(2) = 65 : Ca(2) = 1
        ElseIf FLR = 120 Then
            y(0) = 20 : Ca(0) = 0
            y(1) = 45 : Ca(1) = 0.55
            y(2) = 85 : Ca(2) = 1
        ElseIf FLR = 180 Then
            y(0) = 30 : Ca(0) = 0
            y(1) = 75 : Ca(1) = 0.7
            y(2) = 115 : Ca(2) = 1
        Else
            MsgBox("FLR Error", MsgBoxStyle.Information, "Error")
            y(0) = 30 : Ca(0) = 1
            y(1) = 75 : Ca(1) = 1
            y(2) = 115 : Ca(2) = 1
        End If

        ' The factor is linear between breakpoints and clamped outside them; e.g. FLR 90 and yb 30
        ' give 0.6 × 15/25 = 0.36. An unlisted FLR shows a message, and with every factor at 1 it
        ' returns 1.
        If yb <= y(0) Then
            R_st = Ca(0)
        ElseIf yb <= y(1) Then
            R_st = Ca(0) + (yb - y(0)) / (y(1) - y(0)) * (Ca(1) - Ca(0))
        ElseIf yb <= y(2) Then
            R_st = Ca(1) + (yb - y(1)) / (y(2) - y(1)) * (Ca(2) - Ca(1))
        Else
            R_st = 1
        End If
    End Function
End Module
