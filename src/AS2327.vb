''' <summary>
''' Derives a value from the slab depth beyond prob.d, scaled by a factor chosen from the location
''' and condition codes, rounds it to a multiple of 25 and stores at most 300 in reinf(3).A; a
''' separate function returns the lowest of three stress limits. crack_control reads slab and prob,
''' so both must be filled before it runs.
''' </summary>
Module AS2327
    Sub crack_control()
        Dim k_1, k_2 As Single
        k_1 = 0 'CORR OF PRESS OR SPRING DECK
        k_2 = 0 'STRANDED REINF

        Dim dc1 As Single
        Dim dc2 As Single
        Dim dced As Single

        dc1 = (1.75 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
        'loc_cc =Location in Pavement --->> 0 = centre, 1 = Edge, Otherwise Corner
        'deg_cc =Condition -------------->> 0 = Good, 1 = Cracked, Otherwise Badly Cracked
        If slab.loc_cc = 0 Then         'Centre
            If slab.deg_cc = 0 Then     'Good Condition
                dc2 = (1.75 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
            ElseIf slab.deg_cc = 1 Then 'Cracked
                dc2 = (3.5 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
            Else                        'Badly Cracked
                dc2 = (6 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
            End If
        ElseIf slab.loc_cc = 1 Then    'Edge
            If slab.deg_cc = 0 Or slab.deg_cc = 1 Then
                dc2 = (3.5 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
            Else                        'Badly Cracked
                dc2 = (6 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
            End If
        Else                            'Corner
            dc2 = (6 - 2.5 * k_1) * 1000 * (slab.d_c - prob.d + k_2) / 1000
        End If

        ' With k_1 and k_2 at zero, each factor simply multiplies (d_c − d), and this takes
        ' 5π²·1000 over the larger value and rounds to the nearest 25, halves going to even; e.g.
        ' a depth difference of 100 in good centre gives 175, then 282 and 275, while cracked
        ' centre gives 350, then 141 and 150. A zero difference gives infinity, which the cap
        ' turns into 300.
        dced = Math.Round(1000 / (Math.Max(dc1, dc2) / (5 * Math.PI ^ 2)) / 25, 0) * 25

        reinf(3).A = Math.Min(dced, 300)
    End Sub
    ''' <summary>
    ''' Bars over 20, or any bar with d_s over 300, use the steeper natural-log curve; e.g. d_b 16,
    ''' d_s 200, b_s 200, F_y 500 give 263.9, 240 and 400, so 240. The arguments are untyped, so the
    ''' arithmetic is late bound.
    ''' </summary>
    Function MaxstrDia(ByVal d_b, ByVal d_s, ByVal b_s, ByVal F_y)
        Dim bfd, bfs As Single
        If d_b > 20 Then
            bfd = -173 * Math.Log(d_b) + 760
        Else
            If d_s > 300 Then
                bfd = -173 * Math.Log(d_b) + 760
            Else
                bfd = -114 * Math.Log(d_b) + 580
            End If
        End If
        bfs = -0.8 * b_s + 400
        MaxstrDia = Math.Min(Math.Min(bfd, bfs), 0.8 * F_y)
    End Function
End Module
