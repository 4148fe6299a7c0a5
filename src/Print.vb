' Prints the slab design report through a print dialog, drawing each page from a PrintPage
' handler. Initializeprint resets the shared page counter and attaches either the complete-report
' handler or the shorter report handler. The print document then raises that handler once per page
' for as long as it sets HasMorePages to True. Each handler draws the common header and footer,
' then uses pagenum to choose the page's content: calculation results, stacked graph panels
' selected by the Ref switch flags, or a final fire panel. pagenum must be 1 before printing
' starts, because the handlers only ever increase it.
Imports System.Drawing.Printing

Module Print
    ''' <summary>
    ''' pagenum is shared by Initializeprint, the page handlers and headers. count0 is zeroed at the
    ''' start of every page, and count1 must be zero for any page content to be drawn.
    ''' </summary>
    Public count0, count1, count2, count3, pagenum As Integer
    Public lost As Integer
    Public proj_name As String

    ''' <summary>
    ''' type 1 prints the four-page complete report and type 2 the two-page report. Setting
    ''' dlg.Document makes the printer chosen in the dialog apply to prnDoc.
    ''' </summary>
    Sub Initializeprint(ByVal type As Object)
        Dim prnDoc As New Printing.PrintDocument
        Dim page As New Printing.PageSettings
        Dim dlg As New PrintDialog
        dlg.Document = prnDoc 'allow user to select a printer
        prnDoc.DocumentName = Form1.TXT_PRJNAME.Text
        ' Reset before each job, because the handlers pick their branch from this counter and
        ' never set it back.
        pagenum = 1
        If dlg.ShowDialog() = DialogResult.OK Then

            Try                                 'print PrintPage event will be raised for each page
                If type = 1 Then
                    AddHandler prnDoc.PrintPage, AddressOf Complete_printpage
                ElseIf type = 2 Then
                    AddHandler prnDoc.PrintPage, AddressOf QA_printpage
                End If
                ' With the default print controller, Print returns only after the handler has run
                ' for every page. An exception thrown while drawing arrives here and ends the job
                ' with a message.
                prnDoc.Print()
            Catch ex As Exception
                MessageBox.Show("An error occurred while printing")
            End Try
        End If
        ' Runs whether the dialog was accepted or cancelled, so both objects are released either
        ' way.
        prnDoc.Dispose()
        dlg.Dispose()

    End Sub
    ''' <summary>
    ''' Draws one page of the complete report per call. Pages 1 to 3 set HasMorePages to True and
    ''' advance pagenum; page 4 sets it to False, which ends the job.
    ''' </summary>
    Private Sub Complete_printpage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim range(100), mla, mta, mba, dy, Y, mcr, mcl, ht, x, rngmin, rngmax As Single
        Dim n3, n1, n2, s, h, o As Integer
        Dim rfile, Nexttest As String
        Dim strFormat As New StringFormat
        Dim font_head As New Font("Arial", 10, FontStyle.Underline)
        Dim font_headL As New Font("Arial", 12, FontStyle.Underline)
        Dim font_number As New Font("Arial", 10)
        Dim blackBrush As New SolidBrush(Color.Black)
        Dim pen As New Pen(Color.LightGray, 1) 'gray = display
        Dim drawFormat As New StringFormat()

        Dim mb As Single = e.PageBounds.Height
        Dim mr As Single = e.PageBounds.Width
        count0 = 0
        ' Content is laid out inside the margin box. Only the header and footer text from headers
        ' is placed just outside it.
        mcl = e.MarginBounds.Left
        mcr = e.MarginBounds.Right
        mta = e.MarginBounds.Top

        mba = e.MarginBounds.Bottom
        headers(e.Graphics, mcr, mcl, mta, mba, pagenum)

        ' report start
        If count1 = 0 And pagenum = 1 Then
            Dim cuttop As Single
            ' cuttop is passed to formresults and then handed to Compresults as its top position,
            ' so the second table is placed relative to the first.
            formworkcalcs.formresults(e.Graphics, mcl, mta, "S", cuttop)
            Graphics_sub.Compresults(e.Graphics, cuttop, mcl, "P", mcr)
            dy = mta + (mcr - mcl) / 2
            ' Advancing pagenum together with HasMorePages True makes the next PrintPage call take
            ' the page 2 branch.
            pagenum = pagenum + 1
            e.HasMorePages = True
        Else

            dy = mta + 20

            If count1 = 0 And pagenum = 2 Then

                dy = mta + (mcr - mcl) / 2
                ' Each panel sets all six Ref switches before its formgraphresults call, so the
                ' switches in force at that call decide what it draws. On this page the three
                ' panels differ only in which of Ref(0) to Ref(2) is on, and Ref(3) stays on for
                ' all of them.
                Ref(0).swt = True
                Ref(1).swt = False
                Ref(2).swt = False
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False

                mla = mcl
                Y = mta + 30
                ' Three panels, each preceded by a 30-unit title gap, fill the margin height
                ' exactly. With top 100 and bottom 1000, ht = (900 - 90) / 3 = 270, so the panels
                ' start at 130, 430 and 730, and the last one ends at 1000.
                ht = (mba - mta - 90) / 3
                e.Graphics.DrawString("Design Actions", font_head, blackBrush, mla, Y, drawFormat)
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                Ref(0).swt = False
                Ref(1).swt = True
                Ref(2).swt = False
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False

                mla = mcl
                Y = Y + ht + 30
                e.Graphics.DrawString("Dalnoren Stresses", font_head, blackBrush, mla, Y, drawFormat)

                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                Ref(0).swt = False
                Ref(1).swt = False
                Ref(2).swt = True
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False
                mla = mcl
                Y = Y + ht + 30
                e.Graphics.DrawString("Deflections", font_head, blackBrush, mla, Y, drawFormat)
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                e.HasMorePages = True

                pagenum = pagenum + 1
            Else
                If count1 = 0 And pagenum = 3 Then

                    ' Page 3 repeats the page 2 layout with Ref(4) on in place of Ref(3) for all
                    ' three panels.
                    dy = mta + (mcr - mcl) / 2
                    Ref(0).swt = True
                    Ref(1).swt = False
                    Ref(2).swt = False
                    Ref(3).swt = False
                    Ref(4).swt = True
                    Ref(5).swt = False

                    mla = mcl
                    Y = mta + 30
                    ht = (mba - mta - 90) / 3
                    e.Graphics.DrawString("Design Actions", font_head, blackBrush, mla, Y, drawFormat)
                    e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                    ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                    Ref(0).swt = False
                    Ref(1).swt = True
                    Ref(2).swt = False
                    Ref(3).swt = False
                    Ref(4).swt = True
                    Ref(5).swt = False
                    mla = mcl
                    Y = Y + ht + 30
                    e.Graphics.DrawString("Dalnoren Stresses", font_head, blackBrush, mla, Y, drawFormat)

                    ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                    e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                    Ref(0).swt = False
                    Ref(1).swt = False
                    Ref(2).swt = True
                    Ref(3).swt = False
                    Ref(4).swt = True
                    Ref(5).swt = False
                    mla = mcl
                    Y = Y + ht + 30
                    e.Graphics.DrawString("Deflections", font_head, blackBrush, mla, Y, drawFormat)
                    e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                    ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")


                    pagenum = pagenum + 1
                    e.HasMorePages = True
                Else
                    If count1 = 0 And pagenum = 4 Then

                        ' Page 4 draws a single panel with Ref(4) and Ref(5) on and ends the
                        ' document. pagenum is not advanced because no page follows.
                        dy = mta + (mcr - mcl) / 2
                        Ref(0).swt = False
                        Ref(1).swt = False
                        Ref(2).swt = False
                        Ref(3).swt = False
                        Ref(4).swt = True
                        Ref(5).swt = True

                        mla = mcl
                        Y = mta + 30
                        ht = (mba - mta - 90) / 3
                        e.Graphics.DrawString("Fire Design", font_head, blackBrush, mla, Y, drawFormat)
                        e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                        ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                        e.HasMorePages = False
                    Else
                        ' Reached for any page past 4 or whenever count1 is non-zero. It ends the
                        ' job, leaving only the header and footer on that page.
                        e.HasMorePages = False
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shorter report: page 1 draws formresults without Compresults, and page 2 draws the three
    ''' graph panels with Ref(3) on, using the same layout as the complete report's page 2.
    ''' </summary>
    Private Sub QA_printpage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim range(100), mla, mta, mba, dy, Y, mcr, mcl, ht, x, rngmin, rngmax As Single
        Dim n3, n1, n2, s, h, o As Integer
        Dim rfile, Nexttest As String
        Dim strFormat As New StringFormat
        Dim font_head As New Font("Arial", 10, FontStyle.Underline)
        Dim font_headL As New Font("Arial", 12, FontStyle.Underline)
        Dim font_number As New Font("Arial", 10)
        Dim blackBrush As New SolidBrush(Color.Black)
        Dim pen As New Pen(Color.LightGray, 1) 'gray = display
        Dim drawFormat As New StringFormat()

        Dim mb As Single = e.PageBounds.Height
        Dim mr As Single = e.PageBounds.Width
        count0 = 0
        mcl = e.MarginBounds.Left
        mcr = e.MarginBounds.Right
        mta = e.MarginBounds.Top

        mba = e.MarginBounds.Bottom
        headers(e.Graphics, mcr, mcl, mta, mba, pagenum)

        ' report start
        If count1 = 0 And pagenum = 1 Then
            Dim cuttop As Single
            formworkcalcs.formresults(e.Graphics, mcl, mta, "S", cuttop)

            dy = mta + (mcr - mcl) / 2
            pagenum = pagenum + 1
            e.HasMorePages = True
        Else

            dy = mta + 20

            If count1 = 0 And pagenum = 2 Then

                dy = mta + (mcr - mcl) / 2
                Ref(0).swt = True
                Ref(1).swt = False
                Ref(2).swt = False
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False

                mla = mcl
                Y = mta + 30
                ht = (mba - mta - 90) / 3
                e.Graphics.DrawString("Design Actions", font_head, blackBrush, mla, Y, drawFormat)
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                Ref(0).swt = False
                Ref(1).swt = True
                Ref(2).swt = False
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False

                mla = mcl
                Y = Y + ht + 30
                e.Graphics.DrawString("Dalnoren Stresses", font_head, blackBrush, mla, Y, drawFormat)

                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                Ref(0).swt = False
                Ref(1).swt = False
                Ref(2).swt = True
                Ref(3).swt = True
                Ref(4).swt = False
                Ref(5).swt = False
                mla = mcl
                Y = Y + ht + 30
                e.Graphics.DrawString("Deflections", font_head, blackBrush, mla, Y, drawFormat)
                e.Graphics.DrawRectangle(pen, mla, Y, mcr - mcl, ht)
                ResultsGraph.formgraphresults(e.Graphics, mla, Y, mcr - mcl, ht, "P")
                ' Unlike the complete report, the job stops after this page even though pagenum is
                ' still advanced.
                e.HasMorePages = False

                pagenum = pagenum + 1
            Else


                ' Any other page, or a non-zero count1, ends the job with only the header and
                ' footer drawn.
                e.HasMorePages = False


            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the text repeated on every page, placed relative to the margin box the caller passes
    ''' in: footer lines below the bottom margin, the project name just above the top margin, and a
    ''' centered title. The caller passes margin bounds, not page bounds, for mr and mb.
    ''' </summary>
    Sub headers(g As Graphics, mr As Single, ml As Single, mt As Single, mb As Single, pagenum As Integer)

        Dim txt As String
        Dim txtBrush As New SolidBrush(Color.Black)
        Dim bodyBrush As New SolidBrush(Color.Gray)
        Dim titleBrush As New SolidBrush(Color.Blue)
        Dim strFormat As New StringFormat
        Dim bodyfont As New Font("Arial", 8)
        Dim titlefont As New Font("Arial", 8, FontStyle.Underline)
        Dim titlefontsz As New SizeF
        Dim mid As Double

        strFormat.Alignment = StringAlignment.Near
        ' Left footer text starts 36 units left of the left margin and sits in the space below the
        ' bottom margin.
        g.DrawString("TaldeNex " & versiontxt, bodyfont, bodyBrush, ml - 36, mb + 24, strFormat)
        g.DrawString("www.slabdesign.example", titlefont, titleBrush, ml - 36, mb + 36, strFormat)

        ' Far alignment right-aligns the following strings so that each one ends at x = mr, the
        ' right margin.
        strFormat.Alignment = StringAlignment.Far
        ' The logo uses a fixed position and size in page units, independent of the margins passed
        ' in.
        g.DrawImage(Form1.PictureBox3.Image, 20, 20, 208, 71) ' 85 or 71
        g.DrawString(Form1.TXT_PRJNAME.Text, bodyfont, txtBrush, mr, mt - 12, strFormat)
        g.DrawString(Today, bodyfont, txtBrush, mr, mb + 12, strFormat)
        g.DrawString("Page " & Format(pagenum, "0"), bodyfont, txtBrush, mr, mb + 24, strFormat)
        strFormat.Alignment = StringAlignment.Center
        Dim headerfont As New Font("Arial", 14, FontStyle.Underline)
        ' Centered on the midpoint between the margins. With ml 100 and mr 750, the title is
        ' centered at x = 425, 20 units above the top margin.
        g.DrawString(proj_name, headerfont, txtBrush, ml + (mr - ml) / 2, mt - 20, strFormat)
    End Sub

End Module
