''' <summary>
''' Holds the program-wide constants, record types and global instances that the calculation modules
''' read and write. prob describes the deck profile, and slab holds the composite slab inputs and
''' every result computed in designloads. The arrays keep reinforcement data, reference boxes, chart
''' points and the moment tables that designloads fills. Apart from the constants, everything starts
''' at default zeros, so the inputs have to be set before designloads runs.
''' </summary>
Module Main
#Region "constants"
    ''' <summary>
    ''' Multiplies the density roe when designloads computes self-weights.
    ''' </summary>
    Public g As Single = 9.81
    ''' <summary>
    ''' dLF multiplies permanent loads and LLF multiplies imposed loads in the ultimate combinations
    ''' in designloads.
    ''' </summary>
    Public LLF As Single = 1.5
    Public dLF As Single = 1.2
    ''' <summary>
    ''' Factors on Q for the service case (cie_s) and the other combination (cie_f) in designloads.
    ''' </summary>
    Public cie_s As Single = 0.7
    Public cie_l As Single = 0.4
    Public cie_f As Single = 0.4
    ''' <summary>
    ''' Steel modulus used in the dc3 deflection.
    ''' </summary>
    Public E_s As Single = 200000
    Public layreo As Integer = 2
#End Region
#Region "Type Defining"
    ''' <summary>
    ''' Deck profile properties; Type chooses the load branch in designloads, and d has to equal 90,
    ''' 110, 140, 160 or 170 for P_ro to be non-zero.
    ''' </summary>
    Public Structure Deck
        'Input
        Public t_bp As plates
        Public t_tp As plates
        Public t_wp As plates

        Public d As Single
        Public y_b As Single
        Public I_x As Single
        Public g_sw As Single
        Public Z_n As Single
        Public Z_p As Single
        ''' <summary>
        ''' designloads groups the values 1 to 9 as {1,3,6,9}, {2}, {4,5} and {7,8}.
        ''' </summary>
        Public Type As Integer
        Public M_u As Single
        Public V_u As Single
        Public V_up As Single
        ''' <summary>
        ''' Vd_o and Vd_a are summed before being scaled by (d − 15) in designloads.
        ''' </summary>
        Public Vd_o As Single
        Public Vd_a As Single
    End Structure  'slab
    ''' <summary>
    ''' The single global deck; because Deck is a Structure, assigning it to a local makes an
    ''' independent copy, so updates have to go through prob itself.
    ''' </summary>
    Public prob As Deck
    ''' <summary>
    ''' Composite slab inputs and results; its one instance, slab, is read and written throughout
    ''' designloads.
    ''' </summary>
    Public Structure compo
        'Input
        Public f_c As Single
        Public span As Single
        Public n As Integer
        Public d_c As Single
        ''' <summary>
        ''' Const members belong to the type, so they are read as compo.roe and compo.b; roe is the
        ''' density used in the self-weight.
        ''' </summary>
        Public Const b As Single = 1000
        Public Const roe As Single = 2500
        Public Q_s3 As Single
        Public Q As Single
        Public G As Single
        Public g_sw As Single
        'Output
        Public Ms_cu As Single 'ultimate moment due to total loads
        Public Ms_cs As Single
        Public Ms_u As Single
        Public Ms_nu As Single
        Public Vs_cu As Single
        Public Vs_u As Single
        Public Ms_s As Single
        Public Ms_ns As Single
        Public Ms_gu As Single
        Public Ms_f As Single
        Public Ms_nf As Single
        Public ds3 As Single
        Public dc3 As Single
        ''' <summary>
        ''' space scales the per-width loads in designloads, and band is the number of 600-wide
        ''' patches in the UDL_Part table.
        ''' </summary>
        Public space As Single
        Public band As Integer
        Public wu As Single
        Public ws As Single
        Public wf As Single
        Public wuv As Single
        Public wsv As Single
        Public wsp As Single
        Public wup As Single
        ''' <summary>
        ''' Unlike prob.I_x, these stiffness fields are stiff records rather than single values.
        ''' </summary>
        Public I_x As stiff
        Public I_ef As Single
        Public I_xln As stiff
        Public I_xrn As stiff
        Public M_u As Single
        Public V_uc As Single
        Public M_cr As Single
        Public ku As Single
        Public M_uo As Single
        Public M_nlcr As Single
        Public knlu As Single
        Public M_nluo As Single
        Public I_nlef As Single
        Public M_nrcr As Single
        Public knru As Single
        Public M_nruo As Single
        Public I_nref As Single
        Public M_uf As Single
        Public psi As Single
        Public E_c As stiff
        Public e_cc As Single
        ''' <summary>
        ''' 0 means simply supported, 1 a doubly supported plate, and any other value continuous.
        ''' </summary>
        Public span_type As Integer
        Public curv As Single
        Public alp_cc As Single
        Public loc_cc As Integer
        Public deg_cc As Integer
        Public Q_A As Single
        Public dqa As Single
    End Structure
    Public slab As compo
    Public Structure stiff
        Public s As Single
        Public cr As Single
        Public sh As Single
        Public g As Single
        Public gcr As Single
        Public gsh As Single
    End Structure
    Public Structure plates
        Public y_c As Single
        Public A As Single
        Public I_x As Single
        Public t As Single
        Public str As Single
    End Structure
    Public Structure refbox
        Public x As Single
        Public y As Single
        Public width As Single
        Public height As Single
        Public swt As Boolean
    End Structure
#End Region
#Region "Global Variables"
    Public dsip As Integer
    ''' <summary>
    ''' An array declared with upper bound 10 holds 11 elements, indices 0 to 10.
    ''' </summary>
    Public Ref(10) As refbox
    Public no_props As Integer
    Public pre_camb As Single
    Public mps_f As Single
    Public n_sc As Single
    Public k_4 As Single
    Public t_l As Single
    Public t_c As Single
    Public QA As Boolean
    Public versiontxt, Webversion, openfilename, savedir As String
#End Region
#Region "reinforcement"
    Public Structure reo
        Public y_r As Single
        Public A As Single
        Public type As String
        Public d As Single
        Public s As Single
        Public fy As Single
        Public curt As Single
        Public r_st As Single
    End Structure
#End Region
#Region "chart demension"
    Public Structure chart
        Public x As Single
        Public yu As Single
        Public ys As Single
        Public yf As Single
    End Structure
    Public reinf(10) As reo
    ''' <summary>
    ''' Each chart table has 6 rows of 101 points.
    ''' </summary>
    Public stresscht(5, 100) As chart
    Public momcht(5, 100) As chart
    ''' <summary>
    ''' 101 entries, one for each station i = 0 to 100 written by designloads.
    ''' </summary>
    Public UDL_Base(100) As Single
    Public UDL_Part(100) As Single

#End Region
End Module
