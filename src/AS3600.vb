Imports System.Math

Module AS3600
    'gamma=( 1.05 - 0.007*f'c)
    Function gamma(f_c)
        ' Example: f_c = 40 gives 0.77. Any f_c up to about 28.6 clamps to 0.85, and any f_c from
        ' about 54.3 up clamps to 0.67.
        gamma = 1.05 - 0.007 * f_c
        'gamma has to be between 0.67 to 0.85
        If gamma < 0.67 Then gamma = 0.67
        If gamma > 0.85 Then gamma = 0.85
    End Function

    'a(2)=( 1 - 0.003*f'c) 
    'Min[0.67<=a(2)<=0.85]
    Function alpha2(f_c)
        'alpha2
        alpha2 = 1 - 0.003 * f_c
        'alpha2 has to be between 0.67 to 0.85
        If alpha2 < 0.67 Then alpha2 = 0.67
        ' Any f_c up to 50 gives 0.85.
        If alpha2 > 0.85 Then alpha2 = 0.85
    End Function

    'for flexure with f'c is N/mm2
    Function f_ct_f(f_c)
        'Tensile strength in flexure
        'Clause 3.1.1(f)
        f_ct_f = 0.6 * Sqrt(f_c)
    End Function

    'for tensile in N/mm2
    Function f_ct(f_c)
        'The strength in direct tension
        'for simplicity
        '(5) AS3600
        f_ct = 0.36 * Sqrt(f_c)
    End Function

    'Units: N/mm2
    Function f_cv(f_c)
        'Min[f_cv(f_c)^(1/3),4MPa]
        f_cv = f_c ^ (1 / 3)
        ' The cap applies once f_c exceeds 64, since 64^(1/3) = 4.
        If f_cv > 4 Then f_cv = 4
    End Function

    'Modulus of elasticity for concrete
    Function E_c(F_c)
        Dim fc_ij As Single
        ' Only these grades map to a mean strength. Any other f_c leaves fc_ij at 0.
        If F_c = 15 Then
            fc_ij = 16
        ElseIf F_c = 20 Then
            fc_ij = 22
        ElseIf F_c = 25 Then
            fc_ij = 28
        ElseIf F_c = 32 Then
            fc_ij = 35
        ElseIf F_c = 40 Then
            fc_ij = 43
        ElseIf F_c = 50 Then
            fc_ij = 53
        ElseIf F_c = 65 Then
            fc_ij = 68
        ElseIf F_c = 80 Then
            fc_ij = 82
        ElseIf F_c = 100 Then
            fc_ij = 99
        End If
        If F_c <= 40 Then
            ' 5055.746829104479 equals 2400^1.5 × 0.043. Example: f_c = 32 maps to fc_ij = 35,
            ' giving E_c ≈ 29,910 MPa.
            E_c = 5055.746829104479 * Sqrt(fc_ij)
        Else
            E_c = 2400 ^ 1.5 * (0.024 * Sqrt(fc_ij) + 0.12)
        End If
    End Function

    'Clause 3.1.7.2
    Function eq_3_1_7_2(ByVal shr_str, ByVal t_h, ByVal enviro, ByVal t_l, ByVal t) As Single 'Clause 3.1.8.2 (a-b-c-d-e)
        Dim k_6, Beta_2, lr_1 As Single
        k_6 = 0.8 + 1.12 * Exp(-0.005 * (t_h))
        'Clause 3.1.8.2(e)
        Beta_2 = k_6 * t ^ 0.8 / (t ^ 0.8 + 0.15 * t_h)
        'Setting the (1) values for environment
        lr_1 = enviro
        eq_3_1_7_2 = Beta_2 * lr_1 * shr_str
    End Function

    'Clause 3.1.8.3
    Function cl_3_1_8_3(f_c, ByVal t_h, ByVal enviro, ByVal t_l, ByVal t) As Single 'Clause 3.1.8.3 (a-b-c-d-e)
        Dim k_7, Beta_2, Beta_1, lr_1, lr_2 As Single
        ' Example: f_c = 32 gives fcv ≈ 3.46.
        Dim fcv As Single = f_c ^ (-0.771) * 50
        k_7 = (1 + 1.12 * Exp(-0.008 * (t_h)))
        'Clause 3.1.8.3(e)
        Beta_2 = k_7 * t ^ 0.8 / (t ^ 0.8 + 0.15 * t_h)
        'Clause 3.1.8.3(g)
        Beta_1 = 2.7 / (1 + Log10(t_l))
        'Setting the (1) values for environment
        lr_1 = enviro
        'Clause 3.1.8.3
        If f_c < 50 Then
            lr_2 = 1
        Else
            ' lr_1 (enviro) times k_7 must be nonzero.
            Dim tmp As Single = 0.7 / (lr_1 * k_7)
            lr_2 = 2 - tmp - 0.02 * (1 - tmp) * f_c
        End If
        cl_3_1_8_3 = Beta_2 * Beta_1 * lr_1 * lr_2 * fcv
    End Function

    '*Design Tables for Reinforced Concrete Structures
    '*RCC-40* Table5c.2 page-102
    'Anchorage Length of Deformed Steel Reinforcing Bars in Tension
    'Units: mm
    Function L_st_tb(f_c, f_sy, ByVal d_b, ByVal c_d) 'RCC-40
        ' d_b must stay below 132 mm, or tmp_1 becomes zero or negative.
        Dim tmp_2, alpha_t, r_k, tmp_1 As Single

        'RCC-40 Page.12 Beta_r
        '0.5<=r_k<=1.6
        'For Reinforcing steel spacing S >= 600mm
        alpha_t = 1
        'RCC-40 Table5c.2 page-102
        'L_st_tb =(0.5x(alpha_t.Beta_r)x(f_sy.d_b)/(comp_fac.Sqrt(f'c))
        'alpha_t = Beta_r = 1 for bottom flexural bars (S>=600mm)
        'Modification factor for Reinforcing steel location,alpha_t   = 1
        'Modification factor for Reinforcing steel coating,alpha_e    = 1
        'Modification factor for Reinforcement size,alpha_s      = 1
        'r_k=(132-d_b)/100
        'RCC-40-Page-102
        '0.5<=r_k<=1.6 ; for our case 0.5<=r_k<=1
        tmp_1 = (132 - d_b) / 100
        r_k = 1 - ((0.15 * (c_d - d_b)) / d_b)

        ' The strength used under the root is capped at 65 MPa.
        tmp_2 = Min(65, f_c)
        ' The result is never below 29·d_b. Example: f_sy = 500, d_b = 12, c_d = 40, f_c = 32
        ' gives r_k = 0.65 and 287 mm, so the 348 mm floor governs.
        L_st_tb = Max((0.5 * alpha_t * r_k * f_sy * d_b) / tmp_1 / Sqrt(tmp_2), 29 * alpha_t * d_b)
        'Check maximum tensile stress in a bar(f_sy)
        '*The maximum stress near the failing crack occurs in the bar that has
        'the largest diameter
        'The tensile capacity of the bar should be determined by the smallest
        'enclosing reinforcement and thus be within alloable level,f_sy
        'f_su/f_sy
        '1.2<f_su/f_sy<1.05
        'f_su/f_sy=1.2 (normal D500N)
        'f_su/f_sy=1.08 (low/ductility D500L)
    End Function
End Module
