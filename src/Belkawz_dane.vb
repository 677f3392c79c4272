''' <summary>
''' Manages the list of partial line loads on a beam and turns it into input for the beam analysis.
''' The load list lives in shared parallel arrays (q1c, q2c, x1q, x2q, Wspqc, q1chc, q2chc), with
''' Ile_qc as the count. Uw_cwl decides whether slot 1 holds the self-weight, and Uw_cwl_old records
''' the mode from the previous visit so slot 1 is inserted or removed only once per change. Rys_Bel
''' draws a preview by writing plot records and running an external program that produces an image.
''' cmdDalej writes the Dostat.cfg, LoadsK.cfg and Geo.cfg files, runs the beam routines, and then
''' opens the results form.
''' </summary>
Public Class Belkawz_dane

    Private Sub BelkawzDane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Msgtxt(0) & ": " & Msgtxt(95)
        ' The spaces in the pattern are literal and split the total length into groups of three
        ' digits.
        Text1.Text = Format(TotalLbw, "### ### ##0")
        Label1.Text = Msgtxt(96)
        cmdDodajq.Text = Msgtxt(98)
        cmdEdytq.Text = Msgtxt(99)
        cmdDalej.Text = Msgtxt(74)
        cmdOdNowa.Text = Msgtxt(12)

        ' Label3 shows the section identifier times Grub, adds Grub2 when GBjest is set, and adds
        ' the sum Grub+Grub3 when DWjest is set; both additions can apply together.
        If Not GBjest Then
            Label3.Text = IdentS & " x " & Grub
        Else
            Label3.Text = IdentS & " x " & Grub & " / " & Grub2
        End If
        If DWjest Then Label3.Text = Label3.Text & " / (" & Grub & "+" & Grub3 & ")"


        ' Uw_cwl = 1 means slot 1 of the load arrays carries the self-weight; Uw_cwl = 0 means
        ' every slot is a user load.
        Select Case Uw_cwl
            Case 0
                ' In mode 0 a negative count is treated as an empty list.
                If Ile_qc < 0 Then
                    Ile_qc = 0
                Else
                    ' Coming from another mode, the self-weight in slot 1 is dropped by shifting
                    ' slots 2..Ile_qc down one, so three entries including self-weight become two
                    ' user loads.
                    If Uw_cwl_old <> Uw_cwl Then
                        For i = 2 To Ile_qc
                            q1c(i - 1) = q1c(i)
                            q2c(i - 1) = q2c(i)
                            x1q(i - 1) = x1q(i)
                            x2q(i - 1) = x2q(i)
                            Wspqc(i - 1) = Wspqc(i)
                            q1chc(i - 1) = q1chc(i)
                            q2chc(i - 1) = q2chc(i)
                        Next i
                        Ile_qc = Ile_qc - 1
                    End If
                End If
                Uw_cwl_old = Uw_cwl

                ' With no loads, only the add button stays usable.
                If Ile_qc = 0 Then
                    cmdEdytq.Enabled = False
                    cmdDalej.Enabled = False
                    cmdOdNowa.Enabled = False
                End If
            Case 1
                ' A negative count in mode 1 starts a fresh list whose only entry is the uniform
                ' self-weight gk(Wybr_tnr) over the whole beam. Positions are stored divided by
                ' 1000, and Rys_Bel and cmdDalej multiply them back.
                If Ile_qc < 0 Then
                    q1c(1) = gk(Wybr_tnr)
                    q2c(1) = gk(Wybr_tnr)
                    x1q(1) = 0
                    x2q(1) = TotalLbw / 1000
                    Wspqc(1) = GammaCwla
                    q1chc(1) = q1c(1) * Wspqc(1)
                    q2chc(1) = q2c(1) * Wspqc(1)
                    Ile_qc = 1
                    ' Edit and reset are blocked because only the generated self-weight entry
                    ' exists.
                    cmdEdytq.Enabled = False
                    cmdOdNowa.Enabled = False
                Else
                    ' A switch from mode 0 to mode 1 shifts every load up one slot to free slot 1
                    ' for self-weight. The count is capped at 12, the slots the load arrays hold, one
                    ' above the limit cmdDodajq enforces, so no load is lost.
                    If Uw_cwl_old <> Uw_cwl Then
                        For i = Ile_qc To 1 Step -1
                            q1c(i + 1) = q1c(i)
                            q2c(i + 1) = q2c(i)
                            x1q(i + 1) = x1q(i)
                            x2q(i + 1) = x2q(i)
                            Wspqc(i + 1) = Wspqc(i)
                            q1chc(i + 1) = q1chc(i)
                            q2chc(i + 1) = q2chc(i)
                        Next i

                        Ile_qc = Ile_qc + 1
                        If Ile_qc > 12 Then Ile_qc = 12
                    End If
                    ' Slot 1 is rewritten on every load in mode 1, so it follows the currently
                    ' selected section and the current TotalLbw even when no shift happened.
                    q1c(1) = gk(Wybr_tnr)
                    q2c(1) = gk(Wybr_tnr)
                    x1q(1) = 0
                    x2q(1) = TotalLbw / 1000
                    Wspqc(1) = GammaCwla
                    q1chc(1) = q1c(1) * Wspqc(1)
                    q2chc(1) = q2c(1) * Wspqc(1)
                End If
                Uw_cwl_old = Uw_cwl
        End Select

        cmdWroc.Text = "<< " & Msgtxt(75)
        ' The arrows are added to the caption that was already set from the message table.
        cmdDalej.Text = Msgtxt(74) & " >>"
        '((((((((((((((((((((((((((((((((((((( Rysunek Wstepny Belki )))))))))))))))))))))))))))))))))
        Rys_Bel(Ile_qc)


    End Sub


    '(((((((((((((((((((((((((((((((((((((((((((((((((( Rys_Bel )))))))))))))))))))))))))))))))))))))))))))))))))))))))))
    Sub Rys_Bel(ByVal Ile_qc As Integer)
        ' Builds the preview in three stages: it writes plot records for the load bands to
        ' Pla1.wyd, runs W98_prt.exe on the W_KK.txt control file, and loads the resulting $a1.emf
        ' into Picture1.
        Dim i As Integer, j As Integer
        ' Maps the mode to extra drawing rows: mode 0 adds one row and mode 1 adds none.
        Dim Uw_cwl_i(2) As Integer
        Dim xp As Single, yp As Single, dx As Single, dy As Single, _
            X_k As Single, y_k As Single
        Dim WysStrzH As Integer
        Dim WysObc As Single, WysOb As Single
        Dim x_r As Single, kolor_ob As Integer
        Dim MaxQ As Single, maxqYp As Single, maxqYk As Single, Ilk As Integer, maxd As Single, _
            PrzodL As Single, yp1 As Single, yp2 As Single

        Dim Obra As IO.FileStream

        '************* przygotowanie rysunku

        Uw_cwl_i(0) = 1 : Uw_cwl_i(1) = 0

        ' The control file holds one line of parameters followed by the path of the plot file that
        ' is filled below.
        FileOpen(1, P1S & "\W_KK.txt", OpenMode.Output)
        Print(1, "-2, 1.0, 0.5, 0.9", vbCrLf)
        Print(1, P1S & "\Pla1.wyd")
        FileClose(1)

        Uw_cwl_i(0) = 1 : Uw_cwl_i(1) = 0
        ' File number 1 is reused for each output file, so each file must be closed before the
        ' next FileOpen(1).
        FileOpen(1, P1S & "\Pla1.wyd", OpenMode.Output)

        ' This dy is used only for sizing the picture; it is reassigned as the drawing scale
        ' further down.
        dy = 3.8               'odstep pionowy miedzy strzalkami [cm]
        WysStrzH = 14          'wysokosc strzalki [mm]
        Ilk = 3                'ile liczb moze byc miedzy strzalkami

        ' Beyond three rows, each extra row makes the picture 14 taller and moves its top up by
        ' 14. For example, 5 loads in mode 1 give 2 extra rows: height 133, top 152, WysObc 39.6
        ' and WysOb 28.6. If the top would fall below 37, the form is made taller by the
        ' difference.
        If (Ile_qc + Uw_cwl_i(Uw_cwl)) > Ilk Then
            Picture1.Height = 105 + ((Ile_qc + Uw_cwl_i(Uw_cwl)) - Ilk) * WysStrzH
            Picture1.Top = 180 - ((Ile_qc + Uw_cwl_i(Uw_cwl)) - Ilk) * WysStrzH
            If Picture1.Top < 37 Then Me.Height = Me.Height + (37 - Picture1.Top)
            WysObc = 32 + ((Ile_qc + Uw_cwl_i(Uw_cwl)) - Ilk) * dy
            WysOb = 21 + ((Ile_qc + Uw_cwl_i(Uw_cwl)) - Ilk) * dy
        Else
            Picture1.Height = 105
            Picture1.Top = 180
            WysObc = 32
            WysOb = 21
        End If

        'skala podzialu cm - mm
        dx = 185 / xx(Np)

        x_r = 15  'umieszczenie startowe
        dy = 2.5 / Ws

        '************************** rozpoczecie rysunku
        PrintLine(1, "1,7.0,5.0,0")

        ' Scans the end nodes of all Nl elements for the lowest and highest y. The starting bounds
        ' 10 and -10 are replaced by any real value, so a flat beam at y=0 gives MaxQ = 0.
        MaxQ = 0 : maxqYp = 10 : maxqYk = -10
        For i = 1 To Nl
            j = NN(1, i)
            X_k = NN(2, i)

            If Math.Min(yy(j), yy(X_k)) < maxqYp Then maxqYp = Math.Min(yy(j), yy(X_k))
            If Math.Max(yy(j), yy(X_k)) > maxqYk Then maxqYk = Math.Max(yy(j), yy(X_k))

        Next i
        MaxQ = maxqYk - maxqYp

        ' Moves the baseline down by the height of the scheme. BP_Wzmoc.Sche_Rys receives the same
        ' scales, margin and baseline.
        WysOb = WysOb + (MaxQ * dy)
        BP_Wzmoc.Sche_Rys(dx, dy, x_r, WysOb, 1)

        ' In mode 1 the self-weight is drawn as a fixed-height closed rectangle spanning xx(1) to
        ' xx(Np), 10 to 15 units above the scheme. Setting i = 1 makes the band loop below skip
        ' slot 1.
        If Uw_cwl = 1 Then
            PrintLine(1, "2,5,1")
            xp = xx(1) * dx + x_r
            X_k = xx(Np) * dx + x_r
            yp = WysOb - (10 + MaxQ) * dy
            y_k = WysOb - (15 + MaxQ) * dy
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(y_k, "###0.00"))
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(yp, "###0.00"))
            PrintLine(1, NaszFor(X_k, "###0.00") & "," & NaszFor(yp, "###0.00"))
            PrintLine(1, NaszFor(X_k, "###0.00") & "," & NaszFor(y_k, "###0.00"))
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(y_k, "###0.00"))
            i = 1
        Else
            i = 0
        End If

        ' The first load band sits 30 units above the scheme, and each following band is 15 units
        ' higher.
        PrzodL = 30

        ' maxd is the largest absolute end intensity among the drawn loads, and each band's height
        ' is scaled to 10 units for maxd. For example, ends of 2 and 5 give maxd 5, so the 5 end
        ' rises 10 units and the 2 end rises 4.
        maxd = Math.Max(Math.Abs(q1c(i + 1)), Math.Abs(q2c(i + 1)))
        For j = i + 2 To Ile_qc
            maxd = Math.Max(maxd, Math.Abs(q1c(j))) : maxd = Math.Max(maxd, Math.Abs(q2c(j)))
        Next j

        For j = i + 1 To Ile_qc
            ' Colour 4 is used by default and colour 2 when either end intensity is negative.
            kolor_ob = 4
            If q1c(j) < 0 Or q2c(j) < 0 Then kolor_ob = 2
            PrintLine(1, "2,5," & kolor_ob)
            ' Each load is written as a closed five-point outline: left top, left base, right
            ' base, right top, and back to left top.
            xp = x1q(j) * dx * 1000 + x_r
            X_k = x2q(j) * dx * 1000 + x_r
            yp = WysOb - (PrzodL + MaxQ) * dy
            yp1 = WysOb - (PrzodL + 10 * Math.Abs(q1c(j)) / maxd + MaxQ) * dy
            yp2 = WysOb - (PrzodL + 10 * Math.Abs(q2c(j)) / maxd + MaxQ) * dy
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(yp1, "###0.00"))
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(yp, "###0.00"))
            PrintLine(1, NaszFor(X_k, "###0.00") & "," & NaszFor(yp, "###0.00"))
            PrintLine(1, NaszFor(X_k, "###0.00") & "," & NaszFor(yp2, "###0.00"))
            PrintLine(1, NaszFor(xp, "###0.00") & "," & NaszFor(yp1, "###0.00"))

            PrzodL = PrzodL + 15
        Next j

        ' The plot file is closed so the external program can read the finished data.
        FileClose(1)

        PictureBox1.Enabled = True
        ' The clipboard is cleared and the old image deleted, so the image opened afterwards can
        ' only come from this run.
        Clipboard.Clear()

        If IO.File.Exists(P1S & "\$a1.emf") Then
            IO.File.Delete(P1S & "\$a1.emf")
        End If

        ' Shell runs the program hidden and waits for it to finish, up to 10000 ms.
        i = Shell(Chr(34) & P1S & "\W98_prt.exe" & Chr(34) & " " & Chr(34) & P1S & "\W_KK.txt" & Chr(34), AppWinStyle.Hide, True, 10000)

        ' The image is copied into a new Bitmap so the stream can be closed; an image read
        ' straight from a stream needs that stream kept open.
        Obra = New IO.FileStream(P1S & "\$a1.emf", IO.FileMode.Open, IO.FileAccess.Read)
        Picture1.Image = New Bitmap(Image.FromStream(Obra))
        Obra.Close()

    End Sub

    Private Sub cmdDodajq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDodajq.Click

        ' 11 is the slot limit; at or above the limit a message of style 11 is shown instead.
        If Ile_qc >= 11 Then
            ' Shows the limit message in the non-modal BP_DL14 form.
            DL14Styl = 11              'Maks_ilosc obciazen czastkowych
            BP_DL14.Show()
        Else
            ' The count is raised before the dialog opens, so the new load's slot index is Ile_qc
            ' while the dialog is shown.
            Ile_qc = Ile_qc + 1
            cmdDalej.Enabled = True
            Belka_qc.ShowDialog()
        End If


    End Sub


    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

    Private Sub cmdWroc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWroc.Click
        ' Shows BP_Wzmoc again before closing this form.
        BP_Wzmoc.Visible = True
        Me.Close()


    End Sub

    Private Sub cmdEdytq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdytq.Click
        Belka_edytqc.ShowDialog()

    End Sub

    Private Sub cmdDalej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDalej.Click
        Dim j As Integer, ILL As Integer
        Dim DlogWspol As Single
        Dim iP As Integer, i_Wsp_Bel As Integer
        Dim X_w() As Single, xpp() As Single


        ' With no loads, the length message is shown and nothing is written.
        If Ile_qc = 0 Then
            DL14Styl = 14              'dlugosc obciazenia
            BP_DL14.Show()
            Exit Sub
        Else

            'definicja belki w programie Wzmoc  ODSTEPYk, q
            Zapisz_cfg()
        End If

        ' X_w holds node positions and xpp holds support positions; both use 1-based indexing.
        ReDim X_w(22), xpp(11)
        Dim i_kolejn As Integer
        i_kolejn = 0
        j = 1
        ' Node count: Liczba_p+1 supports, two nodes for each Ile_zaK entry, and one per
        ' cantilever. For example, 2 spans, 1 stiffener and a left cantilever give 6 nodes.
        Liczba_wezlowK = Liczba_p + 1 + Ile_zaK * 2

        If Wspo_l > 0 Then Liczba_wezlowK = Liczba_wezlowK + 1
        If Wspo_p > 0 Then Liczba_wezlowK = Liczba_wezlowK + 1

        'odleglosci od poczatku belki do wezlow
        X_w(1) = 0            'poczatek belki
        X_w(2) = Wspo_l
        ' Repeated coordinates in xx are skipped, and i_kolejn counts them so the next distinct
        ' value closes the gap. For example, xx = 0, 3000, 3000, 6000 gives X_w(2)=3000 and
        ' X_w(3)=6000.
        For i = 2 To Np
            If xx(i) - xx(i - 1) > 0 Then
                j = i - i_kolejn
                X_w(j) = xx(i)
            Else
                i_kolejn = i_kolejn + 1
            End If
        Next i

        'podpory na koncu belki,czyli na przeslach
        xpp(1) = Wspo_l
        ' Support positions start at the left cantilever length and accumulate the span lengths
        ' Lbw.
        For i = 2 To Liczba_p + 1
            xpp(i) = xpp(i - 1) + Lbw(i - 1)
        Next i
        If Wspo_p > 0 Then xpp(Liczba_p + 2) = xpp(Liczba_p + 1) + Wspo_p

        'tablica Podpar
        If Wspo_l > 0 Then
            Podpar(1) = 3
        Else
            If Uzu(1) = -3 Then Podpar(1) = 2 Else Podpar(1) = 1
        End If

        ' A node counts as supported (1) when it lies within 2 of any support position; otherwise
        ' it gets 0.
        For i = 2 To Liczba_wezlowK
            For j = 1 To Liczba_p + 1
                If Math.Abs(X_w(i) - xpp(j)) < 2 Then
                    Podpar(i) = 1
                    Exit For
                Else
                    Podpar(i) = 0
                End If
            Next j
        Next i
        If Uzu(Lpd) = -3 Then Podpar(Liczba_wezlowK) = 2


        'lista pocietych przesuwow
        j = 0
        ListaPocZK(1) = 1
        ' Unsupported nodes are paired in order: the odd-numbered one marks its own segment with
        ' 2, and the even one marks the segment before it. For example, unsupported nodes 3 and 4
        ' both mark segment 3.
        For i = 2 To Liczba_wezlowK - 1
            ListaPocZK(i) = 1           'wszystkie przesuwy dzielimy na polowy
            If Podpar(i) = 0 Then
                j = j + 1
                ' iP equals j only when j is even.
                iP = 2 * Int(j / 2)     'podzielnoc przez 2
                If iP <> j Then         'i - numer wezla
                    ListaPocZK(i) = 2
                Else
                    ListaPocZK(i - 1) = 2
                End If
            End If
        Next i

        'tablica Jy - momenty bezwladnosci przesuwow
        'przesuwy miedzy podporami i na konsole
        Jy(1) = Jxbelki : Jy(2) = Jxbelki : Jy(3) = Jxbelki : Jy(4) = Jxbelki : Jy(5) = Jxbelki
        Jy(6) = 0.001

        FileOpen(1, Application.StartupPath & "\Configs\Dostat.cfg", OpenMode.Output)

        ' Each Dostat.cfg line holds the node number, its position divided by 1000, its Podpar
        ' code and its stiffness. For a single segment the stiffness is Jxbelki, replaced by
        ' Jxbelki2 when GBtak is set and by Jxbelki3+Jxbelki when DWtak is set.
        For i = 1 To Liczba_wezlowK - 1

            Select Case ListaPocZK(i)
                Case 1
                    If GBtak(Pr_prz(i)) = 0 Then
                        DlogWspol = Jxbelki
                    Else
                        DlogWspol = Jxbelki2
                    End If
                    If DWtak(Pr_prz(i)) = 1 Then
                        DlogWspol = Jxbelki3 + Jxbelki
                    End If

                Case 2      'na odcinku sa dwa przesuwy to liczymy momenty bezwladnosci
                    'dla dwoch przesuwow
                    Select Case GBtak(Pr_prz(i)) + GBtak(Pr_prz(i + 1)) + 10 * (DWtak(Pr_prz(i)) + DWtak(Pr_prz(i + 1)))
                        Case 0
                            DlogWspol = 2 * Jxbelki
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            ' Advancing i inside the loop makes the common line below write the
                            ' second node of the pair with the same stiffness. The For loop then
                            ' resumes two nodes further on.
                            i = i + 1


                        Case 1
                            DlogWspol = Jxbelki + Jxbelki2
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            i = i + 1
                        Case 2
                            DlogWspol = 2 * Jxbelki2
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            i = i + 1
                        Case 10
                            DlogWspol = 2 * Jxbelki + Jxbelki3
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            i = i + 1
                        Case 11
                            DlogWspol = Jxbelki2 + Jxbelki3 + Jxbelki
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            i = i + 1
                        Case 20
                            DlogWspol = 2 * (Jxbelki3 + Jxbelki)
                            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
                            i = i + 1
                    End Select
            End Select
            PrintLine(1, CStr(i) & "     " & NaszFor(X_w(i) / 1000, "###0.000") & "     " & _
                    CStr(Podpar(i)) & "     " & NaszFor(DlogWspol, "###0.00"))
        Next i

        ' The closing line uses the last node's position and zero stiffness. Its node number and
        ' Podpar come from the loop counter's value after exit.
        PrintLine(1, CStr(i) & "     " & NaszFor(X_w(Liczba_wezlowK) / 1000, "###0.000") & "     " & _
                    CStr(Podpar(i)) & "     " & "0.00")

        FileClose(1)


        'obciazenia
        FileOpen(1, Application.StartupPath & "\Configs\LoadsK.cfg", OpenMode.Output)
        ' The header line holds the base weight, the GammaCwla factor and the mode. Then one line
        ' is written per span: 0 when neither flag is set, otherwise the GB extra weight and/or
        ' the DW weight, so a span with both flags gets two lines.
        PrintLine(1, NaszFor(gk(Wybr_tnr), "#0.000"), NaszFor(GammaCwla, "#0.00"), CStr(Uw_cwl))
        For i = 1 To 8
            If GBtak(i) = 0 And DWtak(i) = 0 Then
                PrintLine(1, CStr(0))
            Else
                If GBtak(i) > 0 Then
                    PrintLine(1, NaszFor(gk(Wybr_tnr2) - gk(Wybr_tnr), "#0.000"))
                End If
                If DWtak(i) > 0 Then
                    PrintLine(1, NaszFor(gk(Wybr_tnr3), "#0.000"))
                End If
            End If
        Next i

        ' Mode 0 writes every load. Mode 1 leaves out slot 1 because the self-weight is already in
        ' the header. Each row holds the characteristic end values, the factored end values and
        ' both positions multiplied back by 1000.
        If Uw_cwl = 0 Then
            PrintLine(1, CStr(Ile_qc))
            For i = 1 To Ile_qc
                PrintLine(1, NaszFor(q1c(i), "#0.00") & ",   " & NaszFor(q2c(i), "#0.00") _
                & ",   " & NaszFor(q1c(i) * Wspqc(i), "#0.00") & ",   " & NaszFor(q2c(i) * Wspqc(i), "#0.00") & ",   " _
                & NaszFor(x1q(i) * 1000, "#####0.00") & ",   " & NaszFor(x2q(i) * 1000, "#####0.00"))
            Next i
        Else     'bez obciazenia wylaczajacego
            PrintLine(1, CStr(Ile_qc - 1))
            For i = 2 To Ile_qc
                PrintLine(1, NaszFor(q1c(i), "#0.00") & ",   " & NaszFor(q2c(i), "#0.00") _
                & ",   " & NaszFor(q1c(i) * Wspqc(i), "#0.00") & ",   " & NaszFor(q2c(i) * Wspqc(i), "#0.00") & ",   " _
                & NaszFor(x1q(i) * 1000, "#0.0") & ",   " & NaszFor(x2q(i) * 1000, "#0.0"))
            Next i

        End If

        FileClose(1)


        'tablica typu podpory:2 - uciecie, 3 - lewa konsola , 4 - prawa konsola, 5 - stron belki
        'podpory gorne
        For i = 1 To 9
            TypPodp(i) = 1
        Next i
        If Wspo_l > 0 Then TypPodp(1) = 3
        If Wspo_p > 0 Then TypPodp(Liczba_p + 1) = 3
        If Npd(2, 1) = -2 Then TypPodp(1) = 4
        If Npd(2, Liczba_p + 1) = -2 Then TypPodp(Liczba_p + 1) = 4

        If Uzu(1) = -3 Then TypPodp(1) = 2
        If Uzu(Liczba_p + 1) = -3 Then TypPodp(Liczba_p + 1) = 2

        For i = 1 To Ile_zaK
            TypPodp(NzaK(i)) = 5    'usztywnienia poprzeczne
        Next i

        'Geo.cfg
        FileOpen(1, Application.StartupPath & "\Configs\Geo.cfg", OpenMode.Output)
        PrintLine(1, CStr(Liczba_p) & "    Liczba_przesel")

        For i = 1 To 8
            PrintLine(1, Format(Lbw(i), "####0") & "   1    " & NaszFor(Jy(i), "####0.00") & _
                     "    L" & CStr(i))
        Next i

        For i = 1 To 9
            PrintLine(1, Format(TypPodp(i), "####0") & "    P" & CStr(i))
        Next i

        For i = 1 To 8
            PrintLine(1, "1    1    0")
        Next i

        FileClose(1)

        'wpisanie rozw. stat. nieokreslonych
        Belka_Intrf()
        ' BelkaRK is run twice, with flag 0 and then flag 1, over the node count and the NLlok
        ' elements between nodes.
        NLlok = Liczba_wezlowK - 1
        BelkaRK(0, Liczba_wezlowK, NLlok, NR, MG_RR, MG_SW, MG_DS, MG_MP, MG_RE, MG_UG, MG_UGP, MG_MPP)

        BelkaRK(1, Liczba_wezlowK, NLlok, NR, MG_RR, MG_SW, MG_DS, MG_MP, MG_RE, MG_UG, MG_UGP, MG_MPP)

        ' Node positions are divided by 1000 for the chart, with index 0 as the beam start.
        Wspol_W(0) = X_w(1) / 1000              'poczatek belki
        For i = 1 To NLlok
            Wspol_W(i) = X_w(i + 1) / 1000
        Next i

        BP72_Wykres.ShowDialog()

        'WSKAŹNIK sprawdzenia ugiec. z wyboru kratownicy g1 i kraty g2
        aa(1) = gk(Wybr_tnr) / 0.00785      'przekr. Gop
        aa(2) = gk(Wybr_tnr2) / 0.00785        'krata
        aa(3) = gk(Wybr_tnr3) / 0.00785       'klada
        aa(8) = 0.01

        'obciazenia operacyjne i od spisania
        For i_Wsp_Bel = 1 To 2

            Ile_q = Ile_qc
            i_ana = i_Wsp_Bel - 1             ' i_ana ma wartosc 0 i 1

            ' A slot 1 load that is uniform and covers the whole beam is moved into c1 and skipped
            ' from the per-load arrays. For example, 4 loads then give Ile_q = 3; otherwise c1 is
            ' 0 and every load is copied.
            If x1q(1) = 0 And x2q(1) = TotalLbw / 1000 _
                            And q1c(1) = q2c(1) Then
                If i_ana = 0 Then
                    c1 = q1c(1)
                Else
                    c1 = q1c(1) * Wspqc(1)
                End If
                ILL = 2
            Else
                c1 = 0
                ILL = 1
            End If

            j = 0
            For i = ILL To Ile_q
                j = j + 1
                aobc(j) = x1q(i)
                bobc(j) = x2q(i)
                If i_ana = 0 Then
                    qL_ch(j) = q1c(i)
                    qP_ch(j) = q2c(i)
                Else
                    qL(j) = q1c(i) * Wspqc(i)
                    qP(j) = q2c(i) * Wspqc(i)
                End If
            Next i
            Ile_q = j

            If i_ana = 0 Then         'obciazen oper.
            Else
            End If

        Next i_Wsp_Bel


        'gdy belka spawana i zginana DrukBwz=2

        DrukBwz = -1
        ' Without GBjest or DWjest, the modal BP_WynPyt dialog sets DrukBwz; a value still at -1
        ' leaves this form open and opens no results.
        If Not GBjest And Not DWjest Then
            BP_WynPyt.ShowDialog()
        Else
            DrukBwz = 2
        End If

        If DrukBwz = -1 Then Exit Sub   'wylaczenie z wydruku
        Me.Visible = False
        BP_WynikiBwz2.Show()
        Me.Close()

    End Sub

    Private Sub cmdOdNowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdNowa.Click
        ' Mode 0 empties the list. Mode 1 reduces it to the single self-weight entry. Syncing
        ' Uw_cwl_old prevents the next form load from shifting the slots again.
        Select Case Uw_cwl
            Case 0
                Ile_qc = 0

                Uw_cwl_old = Uw_cwl

                cmdEdytq.Enabled = False
                cmdDalej.Enabled = False
                cmdOdNowa.Enabled = False

            Case 1
                q1c(1) = gk(Wybr_tnr)
                q2c(1) = gk(Wybr_tnr)
                x1q(1) = 0
                x2q(1) = TotalLbw / 1000
                Wspqc(1) = GammaCwla
                q1chc(1) = q1c(1) * Wspqc(1)
                q2chc(1) = q2c(1) * Wspqc(1)
                Uw_cwl_old = Uw_cwl
                Ile_qc = 1
                cmdEdytq.Enabled = False
                cmdOdNowa.Enabled = False
        End Select

        ' The preview is redrawn after the reset.
        Rys_Bel(Ile_qc)

    End Sub

    Private Sub Picture1_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture1.CausesValidationChanged

    End Sub
End Class
