' Stand-in for the four solver programs that HLS runs through ShellWait, which cannot be had:
' RHS_Critical_Local_Buckling.exe, RHS_Plastic_Load_Parameter.exe,
' EHS_ElasticBucklingHollowSectionMembers.exe and EHS_Plastic_Load_Parameter.exe. The install
' step copies this one program under the four names; it tells which it is by its own file name,
' reads that program's input file from the current directory and writes its output files there:
' the files that Form1.Calculate.vb and Mod_Graphiques.vb write and read. Every number comes from the
' input: closed-form plate and shell buckling for the critical factor, a rigid-plastic fibre
' model for the plastic factor.
Imports System.Globalization
Imports System.IO

Module Solvers

    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Function Main() As Integer
        Select Case Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
            Case "RHS_Critical_Local_Buckling" : RhsCritique()
            Case "RHS_Plastic_Load_Parameter" : RhsPlastique()
            Case "EHS_ElasticBucklingHollowSectionMembers" : EhsCritique()
            Case "EHS_Plastic_Load_Parameter" : EhsPlastique()
            Case Else
                Console.Error.WriteLine("Copy this program under the name of one of the four solvers.")
                Return 1
        End Select
        Return 0
    End Function

    Function Lire(fichier As String) As String()()
        Return File.ReadAllLines(fichier).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray()
    End Function

    Function D(s As String) As Double
        Return Double.Parse(s, NumberStyles.Float, Inv)
    End Function

    Function F(x As Double) As String
        Return x.ToString("R", Inv)
    End Function

    ''' <summary>
    ''' Buckling factor of an internal compression element, EN 1993-1-5 table 4.1.
    ''' </summary>
    Function Ksigma(psi As Double) As Double
        If psi >= 1 Then Return 4
        If psi > 0 Then Return 8.2 / (1.05 + psi)
        If psi > -1 Then Return 7.81 - 6.29 * psi + 9.78 * psi ^ 2
        Return 5.98 * (1 - psi) ^ 2
    End Function

    Sub RhsCritique()
        Dim l = Lire("Input.txt")
        Dim h = D(l(0)(0)), b = D(l(0)(1)), t = D(l(0)(2)), rm = D(l(0)(5))
        Dim A = D(l(1)(0)), Iy = D(l(1)(1)), Iz = D(l(1)(2))
        Dim E = D(l(2)(0)), nu = D(l(2)(1))
        Dim N = D(l(3)(0)), My = D(l(3)(1)), Mz = D(l(3)(2))
        ' Mid-line corners round the outline, y across the width and z across the depth; wall k
        ' runs from corner k to corner k + 1 (top, left, bottom, right).
        Dim cy() As Double = {(b - t) / 2, -(b - t) / 2, -(b - t) / 2, (b - t) / 2}
        Dim cz() As Double = {(h - t) / 2, (h - t) / 2, -(h - t) / 2, -(h - t) / 2}
        Dim sig(3) As Double
        For k = 0 To 3
            sig(k) = N / A + My * cz(k) / Iy + Mz * cy(k) / Iz
        Next
        Dim alpha = Double.PositiveInfinity, gouv = -1
        For k = 0 To 3
            Dim smax = Math.Max(sig(k), sig((k + 1) Mod 4))
            If smax > 0 Then
                Dim psi = Math.Min(sig(k), sig((k + 1) Mod 4)) / smax
                Dim plat = If(k Mod 2 = 0, b, h) - t - 2 * rm
                Dim scr = Ksigma(psi) * Math.PI ^ 2 * E / (12 * (1 - nu ^ 2)) * (t / plat) ^ 2
                If scr / smax < alpha Then alpha = scr / smax : gouv = k
            End If
        Next
        Using w As New StreamWriter("Output.txt")
            w.WriteLine("RHS critical local buckling (stand-in): plate buckling of each flat wall, EN 1993-1-5 table 4.1")
            w.WriteLine("Corner stresses (kPa): " & String.Join(" ", sig.Select(AddressOf F)))
            If gouv < 0 Then
                w.WriteLine("alpha_cr = inf; no wall in compression")
                Return
            End If
            w.WriteLine("alpha_cr = " & F(alpha) & "; wall " & (gouv + 1))
        End Using
        ' Buckled outline: each wall moved along its outward normal by a half sine, largest on the
        ' governing wall, the neighbouring walls in the opposite sense.
        Dim ny() As Double = {0, -1, 0, 1}, nz() As Double = {1, 0, -1, 0}
        Dim pas = 10
        Using w As New StreamWriter("Buckling_mode_plane.csv")
            For k = 0 To 3
                Dim ecart = (k - gouv + 4) Mod 4
                Dim amp = 0.1 * Math.Min(b, h) * If(ecart = 0, 1, If(ecart = 2, 0.25, -0.5))
                For i = 0 To pas - 1
                    Dim s = i / pas
                    Dim y = cy(k) + (cy((k + 1) Mod 4) - cy(k)) * s, z = cz(k) + (cz((k + 1) Mod 4) - cz(k)) * s
                    Dim dep = amp * Math.Sin(Math.PI * s)
                    w.WriteLine(F(y) & ", " & F(z) & ", " & F(y + dep * ny(k)) & ", " & F(z + dep * nz(k)))
                Next
            Next
        End Using
    End Sub

    Sub RhsPlastique()
        Dim l = Lire("Input.txt")
        Dim h = D(l(0)(0)), b = D(l(0)(1)), t = D(l(0)(2)), rm = D(l(0)(3))
        Dim fy = D(l(4)(1))
        Dim xc = b / 2 - t / 2 - rm, yc = h / 2 - t / 2 - rm
        ' Fibres {x across the width, y across the depth, area}.
        Dim fibres As New List(Of Double())
        For Each s In {-1, 1}
            Rectangle(fibres, s * (b / 2 - t / 2), t, 0, 2 * yc, CInt(l(1)(0)), CInt(l(1)(1)))
            Rectangle(fibres, 0, 2 * xc, s * (h / 2 - t / 2), t, CInt(l(2)(0)), CInt(l(2)(1)))
            For Each sy In {-1, 1}
                Dim na = CInt(l(3)(0)), nr = CInt(l(3)(1))
                Dim r1 = Math.Max(0, rm - t / 2), r2 = rm + t / 2
                For i = 0 To na - 1
                    For j = 0 To nr - 1
                        Dim ta = Math.PI / 2 * i / na, tb = Math.PI / 2 * (i + 1) / na
                        Dim ra = r1 + (r2 - r1) * j / nr, rb = r1 + (r2 - r1) * (j + 1) / nr
                        Dim r = (ra + rb) / 2, th = (ta + tb) / 2
                        fibres.Add({s * (xc + r * Math.Cos(th)), sy * (yc + r * Math.Sin(th)), (tb - ta) / 2 * (rb ^ 2 - ra ^ 2)})
                    Next
                Next
            Next
        Next
        ' N acts with 1, My with the depth coordinate, Mz with the width coordinate.
        Dim g = fibres.Select(Function(p) New Double() {1, p(1), p(0), p(2)}).ToList()
        EcritPlastique("Output.txt", "RHS plastic load parameter (stand-in): rigid-plastic fibre model", g, fy, l(4)(1), {D(l(5)(0)), D(l(5)(1)), D(l(5)(2))}, h / 2, b / 2,
                       Function(p, s) F(p(2)) & ", " & F(p(1)) & ", " & s)
    End Sub

    Sub Rectangle(fibres As List(Of Double()), x As Double, largeur As Double, y As Double, hauteur As Double, nx As Integer, ny As Integer)
        For i = 0 To nx - 1
            For j = 0 To ny - 1
                fibres.Add({x - largeur / 2 + largeur * (i + 0.5) / nx, y - hauteur / 2 + hauteur * (j + 0.5) / ny, largeur * hauteur / nx / ny})
            Next
        Next
    End Sub

    ''' <summary>
    ''' Plastic load factor of fibres g = {1, c2, c3, area} under F: the least, over directions u with
    ''' u.F > 0, of sum(area * fy * |u.g|) / u.F; writes the output and the fibre stresses at that u.
    ''' </summary>
    Sub EcritPlastique(sortie As String, titre As String, g As List(Of Double()), fy As Double, fyTexte As String, efforts() As Double, l2 As Double, l3 As Double,
                       ligneCsv As Func(Of Double(), String, String))
        ' Directions are searched in coordinates scaled by the section's half sizes.
        Dim fs() As Double = {efforts(0), efforts(1) / l2, efforts(2) / l3}
        Dim gs = g.Select(Function(p) New Double() {1, p(1) / l2, p(2) / l3, p(3)}).ToList()
        Dim rapport = Function(v() As Double) As Double
                          Dim uf = v(0) * fs(0) + v(1) * fs(1) + v(2) * fs(2)
                          If uf <= 0 Then Return Double.PositiveInfinity
                          Dim s = 0.0
                          For Each p In gs
                              s += p(3) * Math.Abs(v(0) + v(1) * p(1) + v(2) * p(2))
                          Next
                          Return s * fy / uf
                      End Function
        Dim best() As Double = Nothing, alpha = Double.PositiveInfinity
        Dim n = 2000
        For k = 0 To n - 1
            Dim z = 1 - 2 * (k + 0.5) / n, phi = k * Math.PI * (3 - Math.Sqrt(5))
            Dim v() As Double = {Math.Sqrt(1 - z * z) * Math.Cos(phi), Math.Sqrt(1 - z * z) * Math.Sin(phi), z}
            Dim r = rapport(v)
            If r < alpha Then alpha = r : best = v
        Next
        Dim hasard As New Random(1)
        Dim rayon = 0.1
        While rayon > 0.0000001
            Dim mieux = False
            For essai = 1 To 40
                Dim v() As Double = {best(0) + rayon * (hasard.NextDouble - 0.5), best(1) + rayon * (hasard.NextDouble - 0.5), best(2) + rayon * (hasard.NextDouble - 0.5)}
                Dim r = rapport(v)
                If r < alpha Then alpha = r : best = v : mieux = True
            Next
            If Not mieux Then rayon /= 2
        End While
        Using w As New StreamWriter(sortie)
            w.WriteLine(titre & ", " & g.Count & " fibres")
            w.WriteLine("alpha_pl = " & F(alpha) & "; fy = " & fyTexte & " kPa")
        End Using
        Using w As New StreamWriter("Cross_Section_Stresses.csv")
            For i = 0 To g.Count - 1
                ' A fibre that pushes along F is in compression, written negative.
                Dim compression = best(0) + best(1) * gs(i)(1) + best(2) * gs(i)(2) > 0
                w.WriteLine(ligneCsv(g(i), If(compression, "-", "") & fyTexte))
            Next
        End Using
    End Sub

    Sub EhsCritique()
        Dim l = Lire("InputFile_LBA.txt")
        Dim a1 = D(l(0)(0)), a2 = D(l(0)(1)), t = D(l(0)(2)), nPts = CInt(l(0)(3))
        Dim A = D(l(1)(0)), Iy = D(l(1)(1)), Iz = D(l(1)(2))
        Dim E = D(l(2)(0)), nu = D(l(2)(1))
        Dim N = D(l(3)(0)), M1 = D(l(3)(1)), M2 = D(l(3)(2))
        Dim sig(nPts - 1) As Double
        Dim alpha = Double.PositiveInfinity, gouv = -1
        For k = 0 To nPts - 1
            Dim th = 2 * Math.PI * k / nPts
            sig(k) = N / A + M1 * a2 * Math.Sin(th) / Iz + M2 * a1 * Math.Cos(th) / Iy
            ' Local radius of curvature of the mid-line ellipse.
            Dim rho = (a1 ^ 2 * Math.Sin(th) ^ 2 + a2 ^ 2 * Math.Cos(th) ^ 2) ^ 1.5 / (a1 * a2)
            Dim scr = E * t / (rho * Math.Sqrt(3 * (1 - nu ^ 2)))
            If sig(k) > 0 AndAlso scr / sig(k) < alpha Then alpha = scr / sig(k) : gouv = k
        Next
        Using w As New StreamWriter("OutputFile_LBA.txt")
            w.WriteLine("Elastic buckling of the elliptical wall (stand-in): shell buckling at each mid-line point")
            w.WriteLine("Points on the mid-line: " & nPts)
            If gouv < 0 Then
                w.WriteLine("alpha_cr = inf; no point in compression")
                Return
            End If
            w.WriteLine("alpha_cr = " & F(alpha) & "; point " & (gouv + 1))
            w.WriteLine("Largest compressive stress (kPa): " & F(sig.Max))
            w.WriteLine("Buckling modes:")
            w.WriteLine("mode load_factor")
            w.WriteLine("1 " & F(alpha))
        End Using
        ' Buckled outline: ripples along the normal in the compressed zone, largest at the
        ' governing point.
        Dim thc = 2 * Math.PI * gouv / nPts
        Using w As New StreamWriter("Buckling_mode_plane.csv")
            For k = 0 To nPts - 1
                Dim th = 2 * Math.PI * k / nPts
                Dim c1 = a1 * Math.Cos(th), c2 = a2 * Math.Sin(th)
                Dim n1 = Math.Cos(th) / a1, n2 = Math.Sin(th) / a2, nn = Math.Sqrt(n1 ^ 2 + n2 ^ 2)
                Dim dep = 0.1 * Math.Min(a1, a2) * Math.Max(0, sig(k) / sig(gouv)) * Math.Cos(8 * (th - thc))
                w.WriteLine(F(c1) & ", " & F(c2) & ", " & F(c1 + dep * n1 / nn) & ", " & F(c2 + dep * n2 / nn))
            Next
        End Using
    End Sub

    Sub EhsPlastique()
        Dim l = Lire("InputFile_PLP.txt")
        Dim a1 = D(l(0)(0)), a2 = D(l(0)(1)), t = D(l(0)(2)), nW = CInt(l(0)(3)), nF = CInt(l(0)(4))
        ' Fibres {1, c2, c1, area}: M1 acts with c2 along the width, M2 with c1 along the depth.
        Dim g As New List(Of Double())
        For j = 0 To nF - 1
            Dim e1 = a1 - t / 2 + t * (j + 0.5) / nF, e2 = a2 - t / 2 + t * (j + 0.5) / nF
            For k = 0 To nW - 1
                Dim ta = 2 * Math.PI * k / nW, tb = 2 * Math.PI * (k + 1) / nW, tm = (ta + tb) / 2
                Dim longueur = Math.Sqrt((e1 * (Math.Cos(tb) - Math.Cos(ta))) ^ 2 + (e2 * (Math.Sin(tb) - Math.Sin(ta))) ^ 2)
                g.Add({1, e2 * Math.Sin(tm), e1 * Math.Cos(tm), longueur * t / nF})
            Next
        Next
        EcritPlastique("OutputFile_PLP.txt", "Plastic load parameter of the elliptical wall (stand-in): rigid-plastic fibre model", g, D(l(1)(1)), l(1)(1),
                       {D(l(2)(0)), D(l(2)(1)), D(l(2)(2))}, a2, a1, Function(p, s) F(p(2)) & ", " & F(p(1)) & ", " & s)
    End Sub

End Module
