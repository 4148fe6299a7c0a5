''' <summary>
''' Saves the form's slab design inputs to a sequential text file and loads them back into Form1's
''' controls. Save_Data writes a plain header line and then comma-delimited WriteLine records to
''' file number 1. read_Data reads the same fields back with Input from file number 2, in the same
''' order. Any field added to one routine must therefore be added to the other at the same position.
''' save overwrites the file chosen last, or falls back to save_as when none has been chosen;
''' save_as remembers the chosen path and folder for later saves.
''' </summary>
Module IOroutines
    ''' <summary>
    ''' Expects file number 2 to be open for input already, and closes it on success and on error.
    ''' Input reads the next comma- or line-delimited field, so only the order of fields matters,
    ''' not how they were grouped into records.
    ''' </summary>
    Sub read_Data()

        Dim temp As String
        On Error GoTo line1


        ' Reads the header line written by PrintLine. It holds no comma, so it comes back as one
        ' field, and it stays in temp for the error message.
        Input(2, temp)
        Input(2, Form1.TXT_PRJNAME.Text)
        Input(2, Form1.Combo_type.Text)
        Input(2, Form1.txt_turedek.Text)
        Input(2, Form1.txt_tpt.Text)
        Input(2, Form1.txt_wpt.Text)
        Input(2, Form1.txt_bpt.Text)
        ' WriteLine stored the checkbox state as a Boolean literal, which Input converts back into
        ' Checked.
        Input(2, Form1.Chk_lost.Checked)

        Input(2, Form1.Combo_fc.Text)
        Input(2, Form1.Txt_slab_d.Text)
        Input(2, Form1.Txt_Span.Text)
        Input(2, Form1.Combo_FLR.Text)


        Input(2, Form1.RB_span_in.Checked)
        Input(2, Form1.RB_span_ext.Checked)
        Input(2, Form1.RB_span_sim.Checked)


        Input(2, Form1.Txt_Qc.Text)
        Input(2, Form1.Txt_Gs.Text)
        Input(2, Form1.Txt_Q.Text)
        Input(2, Form1.Cmb_env.Text)
        Input(2, Form1.CMB_TL.Text)
        Input(2, Form1.cmb_tc.Text)
        Input(2, Form1.cmb_crctl.Text)
        Input(2, Form1.Cmb_exp.Text)

        Input(2, Form1.CMB_P_Reo.Text)
        Input(2, Form1.TXT_P_reospc.Text)
        Input(2, Form1.txt_P_reod.Text)
        Input(2, Form1.CMB_N_reo_l.Text)
        Input(2, Form1.txt_N_l_reospc.Text)
        Input(2, Form1.TXT_curtail_L.Text)
        Input(2, Form1.txt_N_reod.Text)

        Input(2, Form1.CMB_N_reo_R.Text)
        Input(2, Form1.txt_N_r_reospc.Text)
        Input(2, Form1.TXT_curtail_R.Text)
        FileClose(2)

        ' Val returns 0 for text that does not start with a number. A read error jumps past this
        ' step, so slab keeps its previous values while some controls may already hold new ones.
        slab.span = Val(Form1.Txt_Span.Text)
        slab.d_c = Val(Form1.Txt_slab_d.Text)
        slab.G = Val(Form1.Txt_Gs.Text)
        slab.Q_s3 = Val(Form1.Txt_Qc.Text)
        slab.Q = Val(Form1.Txt_Q.Text)

        Exit Sub
line1:  MsgBox("Error in Reading " & temp & " File ")

        FileClose(2)

    End Sub
    Sub save()

        On Error GoTo L0


        ' A String compared with Nothing is treated as empty, so both an unset name and an empty
        ' name go to save_as.
        If openfilename <> Nothing Then
            ' OpenMode.Output truncates an existing file, so the previous contents are replaced,
            ' not appended to.
            FileOpen(1, openfilename, OpenMode.Output)
            Save_Data()
            FileClose(1)
        Else
            save_as()

        End If

        Exit Sub


L0:
        MsgBox("Error in Writing Data File")
        FileClose(1)


    End Sub
    ''' <summary>
    ''' Writes to file number 1, which the caller must open for output, and closes it before
    ''' returning.
    ''' </summary>
    Sub Save_Data()

        On Error GoTo L0

        PrintLine(1, "TaldeNex Version 1.0")
        WriteLine(1, Form1.TXT_PRJNAME.Text)
        WriteLine(1, Form1.Combo_type.Text)
        ' Each WriteLine emits one record of quoted strings and Boolean literals separated by
        ' commas. The order here fixes the order that read_Data must read in.
        WriteLine(1, Form1.txt_turedek.Text, Form1.txt_tpt.Text, Form1.txt_wpt.Text, Form1.txt_bpt.Text, Form1.Chk_lost.Checked)
        WriteLine(1, Form1.Combo_fc.Text, Form1.Txt_slab_d.Text, Form1.Txt_Span.Text, Form1.Combo_FLR.Text)

        WriteLine(1, Form1.RB_span_in.Checked, Form1.RB_span_ext.Checked, Form1.RB_span_sim.Checked)
        WriteLine(1, Form1.Txt_Qc.Text, Form1.Txt_Gs.Text, Form1.Txt_Q.Text)
        WriteLine(1, Form1.Cmb_env.Text, Form1.CMB_TL.Text, Form1.cmb_tc.Text)
        WriteLine(1, Form1.cmb_crctl.Text, Form1.Cmb_exp.Text)
        WriteLine(1, Form1.CMB_P_Reo.Text, Form1.TXT_P_reospc.Text, Form1.txt_P_reod.Text)
        WriteLine(1, Form1.CMB_N_reo_l.Text, Form1.txt_N_l_reospc.Text, Form1.TXT_curtail_L.Text, Form1.txt_N_reod.Text)
        WriteLine(1, Form1.CMB_N_reo_R.Text, Form1.txt_N_r_reospc.Text, Form1.TXT_curtail_R.Text)


        FileClose(1)
        Exit Sub


L0:
        MsgBox("Error in Writing Data File")
        FileClose(1)

    End Sub
    Sub save_as()
        Dim savedialog As New SaveFileDialog
        savedialog.InitialDirectory = savedir
        savedialog.DefaultExt = ".tuk"
        savedialog.Filter = "DALNOREN files (*.tuk)|*.tuk|All Files (*.*)|*.*"
        Dim result As DialogResult

        result = savedialog.ShowDialog()
        ' Cancel returns before anything is written and leaves openfilename and savedir unchanged.
        If result = DialogResult.Cancel Then Exit Sub

        On Error GoTo L0
        If savedialog.FileName <> "" Then
            ' Remembered so that the next save overwrites this file without asking and the next
            ' dialog opens in its folder.
            openfilename = savedialog.FileName
            savedir = IO.Path.GetDirectoryName(savedialog.FileName)
            FileOpen(1, savedialog.FileName, OpenMode.Output)
            Save_Data()
            FileClose(1)
        End If

        Exit Sub
L0:
        MsgBox("Error in Writing Data File")
        FileClose(1)


    End Sub

End Module
