' Stand-in for W98_prt.exe, the outside plotter program that cannot be had here. Its argument is the path of
' W_KK.txt, whose second line names the drawing file (.wyd): records "2,points,colour", each followed by one
' "x,y" line a point, y downwards. It draws those polylines in their colours, fitted into a picture of
' 780 x 105 pixels, and writes the picture as $a1.emf (PNG content) beside W_KK.txt.
Module W98_prt

    Sub Main(ByVal args() As String)
        Dim kolory() As Color = {Color.Black, Color.Blue, Color.Green, Color.Cyan, Color.Red, Color.Magenta, Color.Brown, Color.Gray}
        Dim kk() As String = IO.File.ReadAllLines(args(0))
        Dim linie() As String = IO.File.ReadAllLines(kk(1).Trim())
        Dim linia As New List(Of PointF()), kolor As New List(Of Integer)
        Dim x0 As Single = Single.MaxValue, y0 As Single = Single.MaxValue, x1 As Single = Single.MinValue, y1 As Single = Single.MinValue
        Dim j As Integer = 0

        Do While j < linie.Length
            Dim p() As String = linie(j).Split(","c)
            j = j + 1
            If p(0).Trim() = "2" Then
                Dim pts(CInt(p(1)) - 1) As PointF
                For k As Integer = 0 To pts.Length - 1
                    Dim xy() As String = linie(j + k).Split(","c)
                    pts(k) = New PointF(Liczba(xy(0)), Liczba(xy(1)))
                    x0 = Math.Min(x0, pts(k).X) : x1 = Math.Max(x1, pts(k).X)
                    y0 = Math.Min(y0, pts(k).Y) : y1 = Math.Max(y1, pts(k).Y)
                Next k
                j = j + pts.Length
                linia.Add(pts)
                kolor.Add(CInt(p(2)) Mod 8)
            End If
        Loop

        Dim sx As Single = 770 / Math.Max(x1 - x0, 1), sy As Single = 95 / Math.Max(y1 - y0, 1)
        Using bmp As New Bitmap(780, 105), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            For n As Integer = 0 To linia.Count - 1
                Dim pts() As PointF = linia(n)
                For k As Integer = 0 To pts.Length - 1
                    pts(k) = New PointF(5 + (pts(k).X - x0) * sx, 5 + (pts(k).Y - y0) * sy)
                Next k
                If pts.Length > 1 Then g.DrawLines(New Pen(kolory(kolor(n)), 2), pts)
            Next n
            Dim folder As String = args(0).Substring(0, Math.Max(args(0).LastIndexOf("\"c), args(0).LastIndexOf("/"c)))
            Using plik As New IO.FileStream(folder & "\$a1.emf", IO.FileMode.Create)
                bmp.Save(plik, Imaging.ImageFormat.Png)
            End Using
        End Using
    End Sub

    Private Function Liczba(ByVal s As String) As Single
        Return Single.Parse(s.Trim(), Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
