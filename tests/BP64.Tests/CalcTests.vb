' Belkawz_dane's Dalej computes the beam; the rules of the calculation against hand results.
Public Class CalcTests

    ' Dalej, with the diagrams closed on their button and yes to the question of the results.
    Private Sub Oblicz()
        PrzyOtwarciu(F.BP72_Wykres, Function() F.BP72_Wykres.cmdDalej)
        PrzyOtwarciu(F.BP_WynPyt, Function() F.BP_WynPyt.cmdTak)
        F.Belkawz_dane.cmdDalej.PerformClick()
    End Sub

    ' Nodes of Dostat.cfg (number, x in m, support code, inertia) and one load q1, q2, x1, x2 (mm) through the calculation.
    Private Sub Licz(ByVal dostat As String, ByVal obc As String)
        IO.Directory.CreateDirectory(Application.StartupPath & "\Configs")
        IO.File.WriteAllText(Application.StartupPath & "\Configs\Dostat.cfg", dostat.Replace("|", vbCrLf))
        IO.File.WriteAllText(Application.StartupPath & "\Configs\LoadsK.cfg", "0 1 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, " & obc)
        Array.Clear(GBtak, 0, 9) : Array.Clear(DWtak, 0, 9)
        Belka_Intrf()
        BelkaRK(0, Ile_wez, Ile_wez - 1, NR, MG_RR, MG_SW, MG_DS, MG_MP, MG_RE, MG_UG, MG_UGP, MG_MPP)
    End Sub

    Private Sub Rowne(ByVal oczekiwane() As Double, ByVal wyniki As IEnumerable(Of Single))
        Assert.Equal(oczekiwane.Length, wyniki.Count)
        For k As Integer = 0 To oczekiwane.Length - 1
            Assert.Equal(oczekiwane(k), wyniki(k), 3)
        Next k
    End Sub

    ' q = 2 kN/m2 over two spans of L = 6 m: support moment q L^2/8 = 9, reactions 3/8 q L = 4.5 and 10/8 q L = 15
    <Fact>
    Public Sub Dalej_computes_two_equal_spans_as_by_hand_and_shows_the_results()
        Uruchom(Belka2.Substring(0, Belka2.Length - 1) & "1, 2, 2, 0, 12, 1.5", _
                Sub()
                    Do_obciazen()
                    Oblicz()
                    Assert.Equal(3, NR)
                    Rowne({4.5, 15, 4.5}, {MG_RE(0, 1), MG_RE(0, 2), MG_RE(0, 3)})
                    Rowne({0, -9, 0}, {MG_MP(0, 1), MG_MP(0, 2), MG_MP(0, 3)})
                    Rowne({6.75, 22.5, -13.5}, {MG_RE(1, 1), MG_RE(1, 2), MG_MP(1, 2)})
                    Assert.NotNull(F.BP72_Wykres.PictureBox1.Image)
                    Assert.True(F.BP_WynikiBwz2.Visible)
                    Assert.Contains("T50 x 0.50", F.BP_WynikiBwz2.Text1.Text)
                    Assert.Contains("   2        22.50     6.00           5.45               4.13", F.BP_WynikiBwz2.Text1.Text)
                    Assert.Contains("Największy moment podporowy [kNm/m]: -13.50", F.BP_WynikiBwz2.Text1.Text)
                    Assert.Contains("2, 2, 0, 12, 1.5", IO.File.ReadAllText(Application.StartupPath & "\Configs\Wzmoc.cfg"))
                    F.BP_WynikiBwz2.cmdWroc.PerformClick()
                    Assert.True(F.BP_Wzmoc.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub The_calculation_holds_a_clamped_end_a_cantilever_a_partial_trapezoid_and_a_lap()
        ' clamped at 0, pinned at L = 6, q = 2: 5/8 q L, 3/8 q L and the moment -q L^2/8 at the clamp
        Licz("1 0 2 20|2 6 1 0", "2, 2, 2, 2, 0, 6000")
        Rowne({7.5, 4.5}, {MG_RE(0, 1), MG_RE(0, 2)})
        Assert.Equal(-9, MG_MP(0, 1), 3)
        ' a cantilever a = 1 loaded with q = 2 before a span L = 4: q a (1 + a/2L), -q a^2/2L, moment -q a^2/2
        Licz("1 0 3 20|2 1 1 20|3 5 1 0", "2, 2, 2, 2, 0, 1000")
        Assert.Equal(2, NR)
        Rowne({2.25, -0.25}, {MG_RE(0, 1), MG_RE(0, 2)})
        Assert.Equal(-1, MG_MP(0, 2), 3)
        ' a simple span of 6 m, q from 1 to 3 between 2 and 5 m: the load 6 at 3.75 m
        Licz("1 0 1 20|2 6 1 0", "1, 3, 1, 3, 2000, 5000")
        Rowne({2.25, 3.75}, {MG_RE(0, 1), MG_RE(0, 2)})

        ' a lap of 0.6 m each side of the middle support doubles the inertia there: by the force method on
        ' half the beam the end reaction is q/2 * Integral(x^3/EI) / Integral(x^2/EI) = 2.1551 q
        Uruchom("2, 0, 0, 0, 1.35,  6000, 0, 0,  6000, 0, 0,  0, 0, 0,  1, 2, 600,  1, 2, 2, 0, 12, 1.5", _
                Sub()
                    Do_obciazen()
                    Oblicz()
                    Assert.Contains("2     5.400     0     26.00", IO.File.ReadAllText(Application.StartupPath & "\Configs\Dostat.cfg"))
                    Rowne({4.31027, 15.37947, 4.31027}, {MG_RE(0, 1), MG_RE(0, 2), MG_RE(0, 3)})
                    Assert.Equal(-10.13840, MG_MP(0, 3), 3)
                End Sub)
    End Sub

    <Fact>
    Public Sub Dalej_without_a_load_shows_BP_DL14_of_style_14()
        Uruchom(Belka2, Sub()
                            Do_obciazen()
                            PrzyOtwarciu(F.Belka_qc, Function() F.Belka_qc.cmdAnuluj)
                            F.Belkawz_dane.cmdDodajq.PerformClick()
                            Assert.Equal(0, Ile_qc)
                            F.Belkawz_dane.cmdDalej.PerformClick()
                            Assert.True(F.BP_DL14.Visible)
                            Assert.Equal("Brak obciążenia do obliczeń", F.BP_DL14.Label1.Text)
                        End Sub)
    End Sub

End Class
