' Every test drives the one default instance of Form1 and the modules' shared state, so they
' run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers shared by the tests: a fresh default Form1 with the inputs that Form1_Load selects,
''' and the handlers that the tests raise as the program's controls would.
''' </summary>
Module Program
    Function Form() As Form1
        Return Decking_Design.My.MyProject.Forms.Form1
    End Function

    ''' <summary>
    ''' Drops the default Form1 and brings the module state back to a fresh start's, so that the
    ''' handlers the next Form1's InitializeComponent raises don't reach for the default instance
    ''' still being made.
    ''' </summary>
    Sub FreshState()
        Decking_Design.My.MyProject.Forms.Form1 = Nothing
        Main.slab = New Main.compo()
        Main.prob = New Main.Deck()
        Print.lost = 0
    End Sub

    ''' <summary>
    ''' A new default Form1 brought to the state Form1_Load leaves, less the version check and the
    ''' modal disclaimer, which would block.
    ''' </summary>
    Function Started() As Form1
        FreshState()
        Dim f As Form1 = Form()
        f.txt_turedek.SelectedIndex = 3
        f.Combo_FLR.SelectedIndex = 0
        f.CMB_P_Reo.SelectedIndex = 0
        f.CMB_N_reo_l.SelectedIndex = 3
        f.CMB_N_reo_R.SelectedIndex = 3
        f.Cmb_env.SelectedIndex = 1
        f.CMB_TL.SelectedIndex = 5
        f.cmb_tc.SelectedIndex = 8
        f.cmb_crctl.SelectedIndex = 1
        f.Cmb_exp.SelectedIndex = 0
        f.TXT_P_reospc.SelectedIndex = 2
        f.Combo_type.SelectedIndex = 0
        Main.slab.span_type = 2
        f.Trueini()
        Main.slab.n = 1
        Main.slab.span = Val(f.Txt_Span.Text)
        Main.slab.d_c = Val(f.Txt_slab_d.Text)
        Main.slab.f_c = Val(f.Combo_fc.Text)
        Main.slab.Q_s3 = Val(f.Txt_Qc.Text)
        Main.slab.Q = Val(f.Txt_Q.Text)
        Main.slab.G = Val(f.Txt_Gs.Text)
        Loads.designloads()
        Main.Ref(3).swt = True
        Main.Ref(0).swt = True
        Return f
    End Function

    ''' <summary>Raises a protected On... event method of a control, as Windows Forms does.</summary>
    Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Switches to a tab, which recomputes everything as the user's switch does.</summary>
    Sub ShowTab(ByVal f As Form1, ByVal index As Integer)
        f.TabControl1.SelectedIndex = index
        Raise(f.TabControl1, "OnSelectedIndexChanged", EventArgs.Empty)
    End Sub

    ''' <summary>Types text into a box and leaves it.</summary>
    Sub TypeAndLeave(ByVal box As Control, ByVal text As String)
        box.Text = text
        Raise(box, "OnLostFocus", EventArgs.Empty)
    End Sub

    Sub Near(ByVal expected As Double, ByVal actual As Double)
        Assert.True(Math.Abs(expected - actual) <= 0.00001 * Math.Abs(expected), expected & " expected, " & actual & " found")
    End Sub

    ''' <summary>
    ''' Answers the next file dialog as a user would: types the path into its file name box and
    ''' presses Open or Save. The dialog's modal loop runs the timer.
    ''' </summary>
    Sub AnswerFileDialog(ByVal path As String)
        Dim t As New Timer()
        t.Interval = 200
        AddHandler t.Tick, Sub()
                               For Each dialog As Form In Application.OpenForms
                                   Dim label = dialog.Controls.OfType(Of Label)().FirstOrDefault(Function(l) l.Text = "File name:")
                                   If label Is Nothing Then Continue For
                                   t.Stop()
                                   dialog.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First().Text = path
                                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                                   Return
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Counts the pixels of a colour in a bitmap.</summary>
    Function Pixels(ByVal bmp As Bitmap, ByVal colour As Color) As Integer
        Pixels = 0
        For i = 0 To bmp.Width - 1
            For j = 0 To bmp.Height - 1
                If bmp.GetPixel(i, j).ToArgb() = colour.ToArgb() Then Pixels += 1
            Next
        Next
    End Function
End Module
