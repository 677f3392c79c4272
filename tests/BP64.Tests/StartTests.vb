''' <summary>
''' Checks the state Start leaves for a given Wzmoc.cfg: BP_Wzmoc shown, its span label, and the
''' node coordinates xx built from spans, cantilevers and laps. The second beam has a 500 mm left
''' cantilever, then 4000 and 6000 mm spans, so support 2 sits at 4500. The 600 mm lap adds nodes at
''' 3900 and 5100, giving six nodes and 10500 overall.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_opens_BP_Wzmoc_on_the_beam_of_Wzmoc_cfg()
        Uruchom(Belka2, Sub()
                            Assert.True(F.BP_Wzmoc.Visible)
                            Assert.Equal("Belka ciągła: [6000] + [6000] =  12 000 mm", F.BP_Wzmoc.Label1.Text)
                            Assert.False(F.BP_Wzmoc.chkUw_cwl.Checked)
                            Assert.Equal(-1, Ile_qc)
                            Assert.Equal(3, Lpd)
                            Assert.Equal(New Single() {0, 6000, 12000}, xx.Skip(1).Take(Np).ToArray())
                        End Sub)
    End Sub

    ' a lap of 600 mm around support 2 adds two nodes; a left cantilever adds its free end
    <Fact>
    Public Sub Start_places_the_nodes_of_cantilevers_and_laps()
        Uruchom("2, 500, 0, 1, 1.35,  4000, 0, 0,  6000, 0, 0,  0, 0, 0,  1, 2, 600,  0", _
                Sub()
                    Assert.Equal(New Single() {0, 500, 3900, 4500, 5100, 10500}, xx.Skip(1).Take(Np).ToArray())
                    Assert.Equal(New Integer() {1, 1, 1, 2, 2}, Pr_prz.Skip(1).Take(Nl).ToArray())
                    Assert.Equal(10500, TotalLbw)
                    Assert.True(F.BP_Wzmoc.chkUw_cwl.Checked)
                End Sub)
    End Sub

End Class
