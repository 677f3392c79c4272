' Lets the user pick a sheet and its thickness, with optional thicknesses for a glued sheet and a
' second layer, and fills shared module variables with the matching data. Load builds the sheet
' list from a name file chosen by Produkt and Wyznacznik, then calls Pokaz_t. Pokaz_t reads the
' chosen sheet's thickness table and rebuilds all three thickness lists. Changing the sheet or the
' main thickness reruns that list building, so the extra lists stay tied to the main row. The
' forward button turns the selections back into 1-based rows, reads the matching values from the
' VR and gammaP data files, and hides the form.
Imports System.IO
Imports System.Windows.Forms
Public Class BP_Wybblachy


    ''' <summary>
    ''' Maps a 1-based position in icbBlachy to the sheet number in the full name list. For example,
    ''' with Produkt 0 and Wyznacznik 2, position 1 holds "6".
    ''' </summary>
    Dim Do_wyboru(33) As String       'tablica numerow blach do wyboru
    ''' <summary>
    ''' Thicknesses read by Pokaz_t, stored from index 1 to Ile_trob in file order; index 0 is never
    ''' filled.
    ''' </summary>
    Dim tlok(13) As Single

    '##############################################################
    Private Sub BP_Wybblachy_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles MyBase.Load
        Dim Naz_blach(33) As String
        Dim Teksto As String
        Dim NazwaPliku As String

        If Produkt = 0 Then
           NazwaPliku = P1S & "\Naz_Bla.txt"
        Else
           NazwaPliku = P1S & "\Naz_BlaI.txt"

        End If

        Dim sr As StreamReader = File.OpenText(NazwaPliku)
        Dim i As Integer
        ' Lines are stored from index 1, so a line's position equals the sheet number kept in
        ' Do_wyboru.
        Do While Not sr.EndOfStream
            i += 1
            Naz_blach(i) = sr.ReadLine()
        Loop
        sr.Close()

        ' Jezyk values 0 to 6 pick the interface language. Any other value leaves Teksto as
        ' Nothing and LabelDW unchanged.
        Select Case Jezyk
            Case 0
                Teksto = "Wybierz grubszą blachę"
                LabelDW.Text = "Wskaż grubość drugiej warstwy"
            Case 1
                Teksto = "Pick greater thickness"
                LabelDW.Text = "Pick second layer thickness"
            Case 2
                Teksto = "Alegeţi o tablă mai groasă"
                LabelDW.Text = "Indicați grosimea celui de-al doilea strat"
            Case 3
                Teksto = "Выбери увеличенную толщину"
                LabelDW.Text = "Укажи толщину второго слоя"
            Case 4
                Teksto = "Válasszon vastagabb lemezt"
                LabelDW.Text = "Jelölje meg a második réteg vastagságát"
            Case 5
                Teksto = "Zvolte tlustší plech"
                LabelDW.Text = "Uveďte tloušťku druhého plechu"
            Case 6
                Teksto = "Zvoľte hrubší plech"
                LabelDW.Text = "Zobraziť hrúbku druhej vrstvy"
        End Select


        Me.Text = Msgtxt(0) & ": " & Msgtxt(84)

        LabelGB.Text = Teksto
        Label1.Text = Msgtxt(85)
        cmdWroc.Text = "<< " & Msgtxt(75)
        cmdDalej.Text = Msgtxt(74) & " >>"
        Dim Licz_wyb_1, license As Integer
        Licz_wyb_1 = 0 : license = 0

        ' A zero Wyznacznik is treated as 1, so with Produkt 0 the block of five sheets is
        ' offered.
        If Wyznacznik = 0 Then Wyznacznik = 1
        icbBlachy.Items.Clear()

        ' Each Wyznacznik value offers a contiguous block of the name list, and license counts its
        ' entries. Do_wyboru stores the global number, shifted to start at position 1. For
        ' example, Wyznacznik 4 lists names 15 to 25 and Do_wyboru(1) = "15".
        If Produkt = 0 Then
            Select Case Wyznacznik
                Case 1 'kod 08
                    license = 5
                    For i = 1 To 5
                        Do_wyboru(i) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))
                    Next

                Case 2  '10
                    license = 9
                    For i = 6 To 14

                        Do_wyboru(i - 5) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))
                    Next
                Case 4 ' 15
                    license = 11
                    For i = 15 To 25

                        Do_wyboru(i - 14) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))

                    Next
                Case 8  '26
                    license = 6
                    For i = 26 To 31

                        Do_wyboru(i - 25) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))
                    Next
                Case 3
                    'zmieniono kod na 18

            End Select
        Else 'wkład produktu invisible
            ' Here the blocks are 1 to 3, 4 to 7 and the single sheet 8. A value without a block
            ' adds no items and leaves license at 0.
            Select Case Wyznacznik
                Case 0
                    license = 0
                Case 2
                    license = 3
                    For i = 1 To 3
                        Do_wyboru(i) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))
                    Next

                Case 4
                    license = 4
                    For i = 4 To 7
                        Do_wyboru(i - 3) = CStr(i)
                        icbBlachy.Items.Add(Naz_blach(i))
                    Next

                Case 8
                    license = 1
                    i = 8
                    icbBlachy.Items.Add(Naz_blach(i))
                    Do_wyboru(1) = CStr(i)
                Case 1
                    'zmieniono wyznacznik na 34?
                Case 3
                    'zmieniono wyznacznik na 50?
            End Select

        End If


        ' Clamps the remembered sheet into 1..license, so a stored 9 with license 5 becomes 5.
        If Wybr_blacha > license Then Wybr_blacha = license
        If Wybr_blacha = 0 Then Wybr_blacha = 1

        ' Items are 0-based while Wybr_blacha is 1-based.
        icbBlachy.Text = icbBlachy.Items(Wybr_blacha - 1).ToString

        Pokaz_t()

    End Sub


    '-------------------------------
    Private Sub Pokaz_t()

        Dim sx As String
        Dim Test As String

        sx = "" : Test = ""

        Dim Ile_gruboscij As Integer = 0
        cmbGrubosci.Items.Clear()

        ' Turns the list position into the global sheet number. The data file number is that plus
        ' 9, so sheet 6 reads B2B15.dan or B2I15.dan.
        Nr_wybr_blachy = CInt(Do_wyboru(Wybr_blacha))

        If Produkt = 0 Then
            sx = "B2B" & Format(9 + Nr_wybr_blachy, "00")
            NrParam = 9 + Nr_wybr_blachy
            ' P3S is the parent folder of P1S plus the data folder. cmdDalej_Click reuses this
            ' value and Nr_wybr_blachy from the most recent call.
            P3S = Mid(P1S, 1, P1S.LastIndexOf("\")) & "\Baza\"

        Else
            sx = "B2I" & Format(9 + Nr_wybr_blachy, "00")
            NrParam = 9 + Nr_wybr_blachy
            P3S = Mid(P1S, 1, P1S.LastIndexOf("\")) & "\BazaI\"

        End If

        ' Reads sequentially: after the first line comes the count Ile_trob, then four LineInput
        ' calls skip ahead to the thickness rows.
        FileOpen(1, P3S & sx & ".dan", OpenMode.Input)

        ' first row is the name of the file

        Test = LineInput(1)
        Input(1, Ile_trob)
        For i As Integer = 1 To 4
            Test = LineInput(1)
        Next

        Dim disregard As Single

        ' next rows are values of products thicknesses
        For Ile_gruboscij = 1 To Ile_trob
            ' Each row holds two numbers and only the first, the thickness, is kept. tlok has room
            ' for rows 1 to 13.
            Input(1, tlok(Ile_gruboscij))
            Input(1, disregard)

            Dim ss As String = Format(tlok(Ile_gruboscij), "0.00")
            cmbGrubosci.Items.Add(ss)
        Next

        FileClose(1)

        ' The remembered thickness row is clamped to this sheet's row count, since sheets can have
        ' different numbers of thicknesses.
        If Wybr_tnr > Ile_trob Then Wybr_tnr = Ile_trob
        ' When the index changes, this raises cmbGrubosci_SelectedIndexChanged. That handler fills
        ' the extra lists using GBjest and DWjest from before the loops below, and the blocks
        ' below then rebuild them.
        cmbGrubosci.SelectedIndex = Wybr_tnr - 1
  
        'obsługa wszystkich zakladek blach klejonych
        For i As Integer = 1 To BelkaWzm.Lpd - 1
            ' GBjest becomes True if any of the first Lpd-1 GBtak entries is 1, and False
            ' otherwise. When Lpd is 1 or less the loop does not run and the flag keeps its
            ' previous value.
            If BP_Module.GBtak(i) = 1 Then  'z dla lacznikow zewnętrznych

                cmbGrubosci2.Visible = True
                BP_Module.GBjest = True
                LabelGB.Visible = True

                Exit For
            Else
                cmbGrubosci2.Visible = False
                BP_Module.GBjest = False
                LabelGB.Visible = False
            End If
        Next i

        If BP_Module.GBjest = True Then

            If Wybr_tnr > Ile_trob Then Wybr_tnr = Ile_trob
            ' Caps the remembered glued-sheet row at the row count.
            If Wybr_tnr2 >= Ile_trob Then
                Wybr_tnr2 = Ile_trob

            End If
            cmbGrubosci2.Items.Clear()
            ' The glued list starts at the main row, so list position k maps to row Wybr_tnr + k.
            For i As Integer = Wybr_tnr To Ile_trob

                Dim ss As String = Format(tlok(i), "0.00")
                cmbGrubosci2.Items.Add(ss)
            Next i

            If Wybr_tnr2 = 0 Then
                ' With no earlier choice, the second entry is selected, which is the next thicker
                ' sheet, or the only one when the main sheet is the thickest.
                cmbGrubosci2.SelectedIndex = Math.Min(1, cmbGrubosci2.Items.Count - 1)
            Else
                ' With main row 3 and an earlier glued row 5, this selects position 2, which is
                ' tlok(5).
                cmbGrubosci2.SelectedIndex = Wybr_tnr2 - Wybr_tnr
            End If

        End If

        ' obsluga drugiej warstwy

        For i As Integer = 1 To BelkaWzm.Lpd - 1
            ' Same rule as for GBtak, applied to DWtak and DWjest.
            If BP_Module.DWtak(i) = 1 Then
                cmbGrubosci3.Visible = True
                BP_Module.DWjest = True
                LabelDW.Visible = True
                Exit For
            Else
                cmbGrubosci3.Visible = False
                BP_Module.DWjest = False
                LabelDW.Visible = False
            End If
        Next i

        If BP_Module.DWjest = True Then
          
            ' An earlier choice above the main row is pulled down to it, and any choice at or
            ' below the main row is reset to 0. With main row 4, a stored 6 becomes 4 (the last
            ' item) and a stored 2 becomes 0 (the first item).
            If Wybr_tnr3 > Wybr_tnr Then    ''Jezeli wystąpi taka sytuacja to trzeba by wyszukać najblizsze mozliwe wartosci
                Wybr_tnr3 = Wybr_tnr
            Else
                Wybr_tnr3 = 0
            End If

            cmbGrubosci3.Items.Clear()
            ' The second-layer list holds rows 1 through the main row, so its position equals the
            ' row minus 1.
            For i As Integer = 1 To Wybr_tnr

                Dim ss As String = Format(tlok(i), "0.00")
                cmbGrubosci3.Items.Add(ss)
            Next i

            If Wybr_tnr3 = 0 Then
                cmbGrubosci3.SelectedIndex = 0
            Else
                cmbGrubosci3.SelectedIndex = Wybr_tnr3 - 1
            End If
        End If

    End Sub


    ' --------------------------------------------------------------------------------
    Private Sub icbBlachy_SelectedIndexChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles icbBlachy.SelectedIndexChanged

        ' SelectedIndex is -1 while nothing is selected, for example after Items.Clear. In that
        ' case the stored choice is kept but the lists are still rebuilt.
        If icbBlachy.SelectedIndex >= 0 Then Wybr_blacha = icbBlachy.SelectedIndex + 1
        Pokaz_t()

    End Sub
    ''' <summary>
    ''' Has no Handles clause; cmdWroc.Click is bound to cmdWroc_Click_1, which does the same.
    ''' </summary>
    Private Sub cmdWroc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Kontynuacja = False

        Close()
    End Sub

    '--------------------------------------------

    Private Sub cmdDalej_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles cmdDalej.Click

        ' Converts the 0-based list positions back to 1-based rows; Grub receives the displayed
        ' string.
        Wybr_blacha = icbBlachy.SelectedIndex + 1
        Wybr_tnr = cmbGrubosci.SelectedIndex + 1
        Grub = cmbGrubosci.Items(cmbGrubosci.SelectedIndex)

        If BP_Module.GBjest = True Then
            ' The glued list begins at the main row, so main row 3 with position 2 gives Wybr_tnr2
            ' = 5.
            Wybr_tnr2 = Wybr_tnr + cmbGrubosci2.SelectedIndex
            Grub2 = cmbGrubosci2.Items(cmbGrubosci2.SelectedIndex)
        End If

        If BP_Module.DWjest = True Then
            Wybr_tnr3 = cmbGrubosci3.SelectedIndex + 1
            Grub3 = cmbGrubosci3.Items(cmbGrubosci3.SelectedIndex)
        End If


        Teraz_zwykle = 0

        Ostatnio_zakl = 1


        If Produkt = 0 Then
            Nazwa = "B2B"
        Else
            Nazwa = "B2I"
        End If


        ' Rebuilds the same file name that Pokaz_t opened, from the Nr_wybr_blachy and P3S it last
        ' set.
        Nazwa = Nazwa & Format(9 + Nr_wybr_blachy, "00")


        FileOpen(1, P3S & Nazwa & ".dan", OpenMode.Input)

        ' Only the first field is read, into IdentS.
        Input(1, IdentS)
        FileClose(1)

        If Produkt = 0 Then
            Nazwa = "B2BVR" & Format(Nr_wybr_blachy + 9, "00")
        Else
            Nazwa = "B2IVR" & Format(Nr_wybr_blachy + 9, "00")
        End If


        FileOpen(1, P3S & Nazwa & ".dan", OpenMode.Input)

        ' The VR file is read sequentially, so VRRd ends up holding the value at position
        ' Wybr_tnr, for example the third value for row 3.
        For i = 1 To Wybr_tnr
            Input(1, VRRd)
        Next

        FileClose(1)

        'jesli w niej bylo cos zaznaczone to wczytanie
        If BP_Module.GBjest = True Then

            ' Reopened so reading starts again from the top for the glued row.
            FileOpen(1, P3S & Nazwa & ".dan", OpenMode.Input)
            For i = 1 To Wybr_tnr2
                Input(1, VRRd2)
            Next
            FileClose(1)
        End If


        'jesli w niej bylo cos zaznaczone to wczytanie
        If BP_Module.DWjest = True Then

            FileOpen(1, P3S & Nazwa & ".dan", OpenMode.Input)
           
            For i = 1 To Wybr_tnr3

                Input(1, VRRd3)
            Next

            FileClose(1)

            ' VRRd3 becomes the sum of the main value and the second-layer value.
            VRRd3 = VRRd + VRRd3

        End If


        'gamma dla poszczegolnych grubosci ( 08.06.2009 )
        '--------------------------------------
        Dim FileName As String = ""
        Dim tmp As String = ""

        FileName = P3S & "B2gammaP" & Format(9 + Nr_wybr_blachy, "00") & ".dan"

        ' Each gamma row has two fields; the first is kept and the second is discarded into tmp.
        ' Without the file, all three gammas default to 1.
        If File.Exists(FileName) Then
            FileOpen(1, FileName, OpenMode.Input)
            For i = 1 To Wybr_tnr
                Input(1, gammaP)
                Input(1, tmp)
            Next i
            FileClose(1)

            If BP_Module.GBjest = True Then

                'gammaP2 --------------------------
                FileOpen(1, FileName, OpenMode.Input)
                For i = 1 To Wybr_tnr2
                    Input(1, gammaP2)
                    Input(1, tmp)
                Next i
                FileClose(1)
            End If

            If BP_Module.DWjest = True Then

                'gammaP3---------------------------------
                FileOpen(1, FileName, OpenMode.Input)
                For i = 1 To Wybr_tnr3
                    Input(1, gammaP3)
                    Input(1, tmp)
                Next i
                FileClose(1)
            End If

        Else

            ' po prostu 1 - przypisanie domyślnej wartości do nieistniejących plików
            gammaP = 1
            gammaP2 = 1
            gammaP3 = 1

        End If
        '-------------------------------------------------

        Me.Hide()


    End Sub

    ' added 25.09.06
    ' ---------------------------------------
    Private Sub cmdWroc_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWroc.Click
        Kontynuacja = False
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds both extra lists when the main thickness changes. The glued list covers the new
    ''' main row to Ile_trob and selects its last entry. The second-layer list covers rows 1 to the
    ''' main row and selects the main row itself.
    ''' </summary>
    Private Sub cmbGrubosci_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrubosci.SelectedIndexChanged

        cmbGrubosci2.Items.Clear()

        Dim indexGB As Integer

        ' dla 2 warstwy ----------------------------------------
        If BP_Module.GBjest = True Then


            ' For main row 3 of 5, the glued list shows rows 3 to 5 and selects row 5.
            indexGB = cmbGrubosci.SelectedIndex + 1

            For i = indexGB To Ile_trob

                Dim ss As String = Format(tlok(i), "0.00")
                cmbGrubosci2.Items.Add(ss)
            Next i

            cmbGrubosci2.SelectedIndex = cmbGrubosci2.Items.Count - 1

        End If
        'end 2 warstwy ------------------------------------------------

        ' dla 2 (drugiej) warstwy (analogicznie jak dla GB) ------------------    '26.02.2009 

        cmbGrubosci3.Items.Clear()

        If BP_Module.DWjest = True Then

            indexGB = cmbGrubosci.SelectedIndex + 1

            For i = 1 To indexGB

                Dim ss As String = Format(tlok(i), "0.00")
                cmbGrubosci3.Items.Add(ss)
            Next i

            ' Selecting the last entry gives the same thickness as the main list.
            cmbGrubosci3.SelectedIndex = cmbGrubosci3.Items.Count - 1

        End If

        'end DW
    End Sub

    Private Sub LabelGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelGB.Click

    End Sub

End Class
