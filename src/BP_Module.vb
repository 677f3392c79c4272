' Globals of the program: its folders, language and messages, and the chosen sheet with its values.
Module BP_Module

    Public P1S As String, P3S As String, Nazwa As String
    Public Jezyk As Integer
    Public Msgtxt(120) As String
    ' The licensed range of sheets: nothing in the program sets them.
    Public Produkt As Integer, Wyznacznik As Integer
    Public Kontynuacja As Boolean
    Public i As Integer

    Public Wybr_blacha As Integer, Nr_wybr_blachy As Integer, NrParam As Integer, Ile_trob As Integer
    Public Wybr_tnr As Integer, Wybr_tnr2 As Integer, Wybr_tnr3 As Integer
    Public Grub As String, Grub2 As String, Grub3 As String, IdentS As String
    Public Teraz_zwykle As Integer, Ostatnio_zakl As Integer
    Public VRRd, VRRd2, VRRd3, gammaP, gammaP2, gammaP3 As Single
    Public gk(13) As Single
    Public Jxbelki, Jxbelki2, Jxbelki3 As Single
    Public GBtak(8), DWtak(8) As Integer
    Public GBjest, DWjest As Boolean
    Public DL14Styl As Integer, DrukBwz As Integer

    Sub Main()
        P1S = Application.StartupPath & "\Dane"
        Wczytaj_start()
        Application.Run(BP_Wzmoc)
    End Sub

    ' Reads the language, the messages in it and the beam; sets what a new program holds.
    Sub Wczytaj_start()
        Dim s() As String

        FileOpen(1, P1S & "\Jezyk.txt", OpenMode.Input)
        Input(1, Jezyk)
        FileClose(1)

        ' a line a message: number|pl|en|ro|ru|hu|cs|sk
        FileOpen(1, P1S & "\Msgtxt.txt", OpenMode.Input)
        Do Until EOF(1)
            s = LineInput(1).Split("|"c)
            Msgtxt(CInt(s(0))) = s(Jezyk + 1)
        Loop
        FileClose(1)

        Wybr_tnr = 1
        Czytaj_cfg()
        Uw_cwl_old = Uw_cwl
    End Sub

    ' Format with "." as the decimal sign whatever the culture, for the .cfg and drawing files.
    Function NaszFor(ByVal x As Double, ByVal f As String) As String
        Return x.ToString(f, Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
