<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the program as its Sub Main does, on a beam written to Configs\Wzmoc.cfg, but without a message loop:
' each test runs on its own STA thread, so it gets new default form instances.
Module Pomoc

    Public ReadOnly Property F As BP64.My.MyProject.MyForms
        Get
            Return BP64.My.MyProject.Forms
        End Get
    End Property

    ' Wzmoc.cfg: spans, cantilevers, Uw_cwl, GammaCwla; Lbw, GBtak, DWtak a span; Uzu a support; laps; loads.
    ' Two spans of 6 m, no self-weight, no laps, no loads:
    Public Const Belka2 As String = "2, 0, 0, 0, 1.35,  6000, 0, 0,  6000, 0, 0,  0, 0, 0,  0,  0"

    Sub Uruchom(ByVal cfg As String, ByVal test As Action)
        Dim blad As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              Start(cfg)
                                              test()
                                          Catch ex As Exception
                                              blad = ex
                                          End Try
                                      End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(120000), "the test did not end: a window stayed open")
        If blad IsNot Nothing Then Throw New Exception(blad.Message, blad)
    End Sub

    Private Sub Start(ByVal cfg As String)
        P1S = IO.Path.GetDirectoryName(New Uri(GetType(BelkaWzm).Assembly.CodeBase).LocalPath) & "\Dane"
        IO.Directory.CreateDirectory(Application.StartupPath & "\Configs")
        IO.File.WriteAllText(Application.StartupPath & "\Configs\Wzmoc.cfg", cfg)
        Array.Clear(GBtak, 0, 9) : Array.Clear(DWtak, 0, 9)
        Wybr_blacha = 0 : Wybr_tnr2 = 0 : Wybr_tnr3 = 0 : GBjest = False : DWjest = False
        Wczytaj_start()
        F.BP_Wzmoc.Show()
    End Sub

    ' When the modal form shows (its message loop is idle), runs akcja and clicks the button it gives.
    Sub PrzyOtwarciu(ByVal okno As Form, ByVal akcja As Func(Of Button))
        Dim h As EventHandler = Nothing
        h = Sub(s, e)
                If okno.Visible Then
                    RemoveHandler Application.Idle, h
                    akcja().PerformClick()
                End If
            End Sub
        AddHandler Application.Idle, h
    End Sub

    ' The sheet dialog opened from BP_Wzmoc and left with its Dalej; then Belkawz_dane is open.
    Sub Do_obciazen()
        PrzyOtwarciu(F.BP_Wybblachy, Function() F.BP_Wybblachy.cmdDalej)
        F.BP_Wzmoc.cmdDalej.PerformClick()
    End Sub

    Function Plik(ByVal nazwa As String) As String
        Return IO.File.ReadAllText(P1S & "\" & nazwa)
    End Function

End Module
