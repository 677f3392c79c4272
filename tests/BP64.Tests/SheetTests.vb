' The sheet dialog opened from BP_Wzmoc, and Belkawz_dane after it.
Public Class SheetTests

    ' span 1 with the thicker sheet (GBtak), span 2 with a second layer (DWtak)
    Const BelkaGBDW As String = "2, 0, 0, 0, 1.35,  6000, 1, 0,  6000, 0, 1,  0, 0, 0,  0,  0"

    ''' <summary>
    ''' The dialog is modal, so cmdDalej.PerformClick below blocks until it closes. The callback
    ''' given to PrzyOtwarciu is registered first: it reads the lists while the dialog is shown,
    ''' then hands back the button that closes it, after which the asserts see the captured arrays.
    ''' </summary>
    <Fact>
    Public Sub Dalej_opens_the_sheet_dialog_with_the_unlicensed_sheets_and_the_GB_and_DW_lists()
        Uruchom(BelkaGBDW, Sub()
                               Dim d As BP_Wybblachy = F.BP_Wybblachy, blachy(), grubosci(), gb(), dw() As String, widoczne As Boolean
                               PrzyOtwarciu(d, Function()
                                                   blachy = d.icbBlachy.Items.Cast(Of String).ToArray()
                                                   grubosci = d.cmbGrubosci.Items.Cast(Of String).ToArray()
                                                   gb = d.cmbGrubosci2.Items.Cast(Of String).ToArray()
                                                   dw = d.cmbGrubosci3.Items.Cast(Of String).ToArray()
                                                   widoczne = d.cmbGrubosci2.Visible And d.cmbGrubosci3.Visible
                                                   Return d.cmdWroc
                                               End Function)
                               F.BP_Wzmoc.cmdDalej.PerformClick()
                               ' With the first thickness, 0.50, preselected, the expected lists
                               ' show GB offering every thickness from the main one up and DW only
                               ' those up to it, which leaves DW a single entry.
                               Assert.Equal({"T50", "T55", "T60P", "T80", "T92"}, blachy)
                               Assert.Equal({"0.50", "0.63", "0.75", "0.88", "1.00"}, grubosci)
                               Assert.Equal({"0.50", "0.63", "0.75", "0.88", "1.00"}, gb)
                               Assert.Equal({"0.50"}, dw)
                               ' Both extra lists are visible because BelkaGBDW marks span 1 with
                               ' GBtak and span 2 with DWtak.
                               Assert.True(widoczne)
                               Assert.Equal("Wybierz blachę i jej grubość [mm]", d.Label1.Text)
                           End Sub)
        ' the thickest sheet kept as the main one, with no earlier GB choice: GB offers it alone
        Uruchom(BelkaGBDW, Sub()
                               ' Setting Wybr_tnr to 5 before the dialog opens preselects the
                               ' fifth thickness, 1.00. GB then holds only 1.00, so leaving with
                               ' Dalej sets Wybr_tnr2 to 5 too.
                               Wybr_tnr = 5
                               Do_obciazen()
                               Assert.Equal({5, 5}, {Wybr_tnr, Wybr_tnr2})
                               Assert.Equal("1.00", Grub2)
                           End Sub)
    End Sub

    <Fact>
    Public Sub Another_sheet_reloads_its_thicknesses_and_another_thickness_rebuilds_GB_and_DW()
        Uruchom(BelkaGBDW, Sub()
                               Dim d As BP_Wybblachy = F.BP_Wybblachy, grubosci(), gb(), dw() As String
                               PrzyOtwarciu(d, Function()
                                                   ' Index 3 is the fourth sheet, T80. Changing it
                                                   ' refills cmbGrubosci, which is read on the next
                                                   ' line, and selecting index 2 there (0.88) rebuilds
                                                   ' GB to 0.88 and up and DW to 0.88 and down.
                                                   d.icbBlachy.SelectedIndex = 3
                                                   grubosci = d.cmbGrubosci.Items.Cast(Of String).ToArray()
                                                   d.cmbGrubosci.SelectedIndex = 2
                                                   gb = d.cmbGrubosci2.Items.Cast(Of String).ToArray()
                                                   dw = d.cmbGrubosci3.Items.Cast(Of String).ToArray()
                                                   Return d.cmdWroc
                                               End Function)
                               F.BP_Wzmoc.cmdDalej.PerformClick()
                               Assert.Equal({"0.63", "0.75", "0.88", "1.00", "1.25"}, grubosci)
                               Assert.Equal({"0.88", "1.00", "1.25"}, gb)
                               Assert.Equal({"0.63", "0.75", "0.88"}, dw)
                               ' The sheet at index 3 is kept as number 4, so the stored sheet
                               ' number is one-based.
                               Assert.Equal(4, Nr_wybr_blachy)
                           End Sub)
    End Sub

    ' Sheet 1 has a B2gammaP file, sheet 2 has none: then all three factors are 1.
    <Fact>
    Public Sub Dalej_keeps_the_choice_and_reads_IdentS_VRRd_and_gammaP()
        Uruchom(BelkaGBDW, Sub()
                               Dim d As BP_Wybblachy = F.BP_Wybblachy
                               PrzyOtwarciu(d, Function()
                                                   ' Main index 2 is 0.75 (Wybr_tnr 3). GB then starts
                                                   ' at 0.75, so its index 1 is 0.88 (Wybr_tnr2 4). DW
                                                   ' runs from 0.50 to 0.75, so its index 1 is 0.63
                                                   ' (Wybr_tnr3 2).
                                                   d.cmbGrubosci.SelectedIndex = 2
                                                   d.cmbGrubosci2.SelectedIndex = 1
                                                   d.cmbGrubosci3.SelectedIndex = 1
                                                   Return d.cmdDalej
                                               End Function)
                               F.BP_Wzmoc.cmdDalej.PerformClick()
                               Assert.Equal("T50", IdentS)
                               Assert.Equal({3, 4, 2}, {Wybr_tnr, Wybr_tnr2, Wybr_tnr3})
                               Assert.Equal({"0.75", "0.88", "0.63"}, {Grub, Grub2, Grub3})
                               ' VRRd3 is expected as the main sheet's 13.5 plus 9.53, while VRRd2
                               ' is a value of its own.
                               Assert.Equal({13.5F, 18.59F, 13.5F + 9.53F}, {VRRd, VRRd2, VRRd3})
                               Assert.Equal({1.1F, 1.1F, 1.1F}, {gammaP, gammaP2, gammaP3})

                               ' Wroc on Belkawz_dane brings BP_Wzmoc back, so the same thread can
                               ' open the dialog a second time with another sheet.
                               F.Belkawz_dane.cmdWroc.PerformClick()
                               PrzyOtwarciu(d, Function()
                                                   ' Index 1 is T55, the sheet without a B2gammaP file,
                                                   ' so all three gammaP factors fall back to 1.
                                                   d.icbBlachy.SelectedIndex = 1
                                                   Return d.cmdDalej
                                               End Function)
                               F.BP_Wzmoc.cmdDalej.PerformClick()
                               Assert.Equal("T55", IdentS)
                               Assert.Equal({1, 1, 1}, {gammaP, gammaP2, gammaP3})
                           End Sub)
    End Sub

    <Fact>
    Public Sub Wroc_closes_the_dialog_and_BP_Wzmoc_stays()
        Uruchom(Belka2, Sub()
                            ' The count taken before the click lets the last assert show that Wroc
                            ' opened no Belkawz_dane.
                            Dim otwarte As Integer = Application.OpenForms.OfType(Of Belkawz_dane).Count
                            PrzyOtwarciu(F.BP_Wybblachy, Function() F.BP_Wybblachy.cmdWroc)
                            F.BP_Wzmoc.cmdDalej.PerformClick()
                            Assert.False(Kontynuacja)
                            Assert.True(F.BP_Wzmoc.Visible)
                            Assert.Equal(otwarte, Application.OpenForms.OfType(Of Belkawz_dane).Count)
                        End Sub)
    End Sub

    <Fact>
    Public Sub After_the_dialog_Belkawz_dane_shows_the_beam_with_the_sheet_values()
        Uruchom(Belka2, Sub()
                            Do_obciazen()
                            ' gk is read from index 1, with one factor per thickness of T50,
                            ' growing with it.
                            Assert.Equal({0.051F, 0.0643F, 0.0765F, 0.0898F, 0.1021F}, gk.Skip(1).Take(5).ToArray())
                            Assert.Equal(13.0F, Jxbelki)
                            Assert.False(F.BP_Wzmoc.Visible)
                            Dim b As Belkawz_dane = F.Belkawz_dane
                            Assert.True(b.Visible)
                            Assert.Equal("Belka z blachy trapezowej: Obciążenie belki", b.Text)
                            ' The total length of 6000 + 6000 mm is shown with a space as the
                            ' thousands separator.
                            Assert.Equal("12 000", b.Text1.Text.Trim())
                            Assert.Equal("T50 x 0.50", b.Label3.Text)
                            Assert.Equal(780, b.Picture1.Image.Width)
                            ' W_KK.txt, read from the Dane folder set in Start, ends with the name
                            ' of the drawing file Pla1.wyd.
                            Assert.EndsWith("Pla1.wyd", Plik("W_KK.txt").Trim())
                            ' the two elements of the beam and a mark under each of its three supports
                            Assert.Equal({"1,7.0,5.0,0", "2,2,1", "15.00,21.00", "107.50,21.00"}, Plik("Pla1.wyd").Split({vbCrLf}, StringSplitOptions.None).Take(4))
                            ' Filtering the whole file on a leading "2," gathers all five such
                            ' records, not only the one among the first four lines.
                            Assert.Equal({"2,2,1", "2,2,1", "2,4,1", "2,4,1", "2,4,1"}, Plik("Pla1.wyd").Split({vbCrLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("2,")))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Wroc_shows_BP_Wzmoc_again_and_its_Dalej_opens_the_dialog_again()
        Uruchom(Belka2, Sub()
                            Do_obciazen()
                            F.Belkawz_dane.cmdWroc.PerformClick()
                            Assert.True(F.BP_Wzmoc.Visible)
                            ' otwarty turns True only if the idle callback ran, that is, if the
                            ' dialog really became visible again.
                            Dim otwarty As Boolean = False
                            PrzyOtwarciu(F.BP_Wybblachy, Function()
                                                             otwarty = True
                                                             Return F.BP_Wybblachy.cmdWroc
                                                         End Function)
                            F.BP_Wzmoc.cmdDalej.PerformClick()
                            Assert.True(otwarty)
                        End Sub)
    End Sub

End Class
