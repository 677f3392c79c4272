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

End Class
