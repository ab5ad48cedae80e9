Module Calcul

    ''' <summary>
    ''' Verif is only ever set to False here and in the routines called, so the caller must pass it
    ''' in as True. x1, y1, x2, y2 and surface are outputs, with surface 1 triangular, 2
    ''' trapezoidal, 3 pentagonal and 4 fully compressed.
    ''' </summary>
    Sub Calcul_Ralnoro(ByVal A As Double, ByVal B As Double, ByVal ex As Double, ByVal ey As Double, ByVal Fex As Double, ByVal Tc As Integer,
                      ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef surface As Integer, ByRef rtf As RtfAnsiTextWriter, ByRef Verif As Boolean)
        'Calcul de la distribution de contraintes et de la surface semelle comprimé pour PUF et PFV
        Dim ex1 As Double = ex / A
        Dim ey1 As Double = ey / B
        Dim cote As Double
        Dim lim As Double
        Dim eu As Double, ev As Double
        Dim sigma0 As Double, pu As Double, pv As Double
        Dim aire As Double, a_semelle As Double, a_contact As Double, per As Double
        Dim Mex As Double, Mey As Double

        ' Each ratio is taken against the side it acts along, so 0.5 puts the resultant on an
        ' edge. Beyond that the routine stops with Verif False and writes no report.
        If (Math.Abs(ex1) > 0.5 Or Math.Abs(ey1) > 0.5) Then
            MessageBox.Show("Attention , la résultante est hors semelle !" & vbCrLf _
                                & "Vous devez recommencer", "RalnoRo",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
            Exit Sub
        End If

        ' Below this threshold in either direction the zone is not triangular; e.g. ex/A = ey/B =
        ' 0.2 is triangular for Tc = 2 (0.2 ≥ 1/6) but not for Tc = 1.
        If Tc = 1 Then lim = 0.25 Else lim = 1 / 6

        If (Math.Abs(ex1) >= lim And Math.Abs(ey1) >= lim) Then
            surftriangulaire(Tc, A, B, Fex, ex1, ey1, sigma0, pu, pv)
            surface = 1
        Else

            ' Déterminer quelle direction a le plus d'excentricité
            If (ey1 <= ex1) Then
                ' ev always receives the larger of the two signed ratios and per the side it acts
                ' along, cote the other side. The shape routines receive eu and ev as x3 and h3,
                ' cote as b1 and per as q.
                eu = ey1
                ev = ex1
                cote = B
                per = A
            Else
                eu = ex1
                ev = ey1
                cote = A
                per = B
            End If

            If Tc = 1 Then
                ' Only Tc = 1 reaches the fully compressed routine, when the two ratios sum to
                ' less than 1/6, e.g. 0.05 + 0.1 = 0.15.
                If (eu + ev < 1 / 6) Then
                    sectentierementcomp(cote, Tc, A, B, Fex, per, eu, ev, sigma0, pu, pv)
                    surface = 4
                Else

                    '3eme tranche
                    Dim per3 As Double
                    Dim A5, u_ As Double
                    Dim aire3 As Double

                    ' per3 is the distance from the resultant to the edge it is offset toward, and
                    ' aire3 is an area divided by per². For eu = 0, A5 = 4, u_ = 0 and aire3 =
                    ' 1/6, so the threshold is 1/3: ev = 0.2 gives per3/per = 0.3 and therefore a
                    ' trapezoid.
                    per3 = per / 2 - ev * per
                    A5 = 4 - 48 * eu * eu
                    u_ = (12 * eu + 2 - Math.Sqrt(A5)) / (2 * (4 * eu + 1))
                    aire3 = (u_ * u_ * u_ - 2 * u_ * u_ + 2) / (u_ * u_ - 3 * u_ + 3) / 4 'aire sur per^2

                    If (per3 / per) > (0.5 - aire3) Then
                        'Pentagonale
                        surfpentagonale(Tc, A, B, Fex, ex1, ey1, eu, ev, sigma0, pu, pv, Verif)
                        surface = 3

                    Else
                        ' surface is set before the call because surftrapezoidale changes it to 3
                        ' when it switches to the pentagonal solution.
                        surface = 2
                        surftrapezoidale(cote, Tc, A, B, Fex, per, ex1, ey1, eu, ev, sigma0, pu, pv, Verif, surface)
                    End If
                End If
            Else
                ' For Tc other than 1 there is no pre-test; the trapezoidal routine itself decides
                ' whether the zone becomes pentagonal.
                surface = 2
                surftrapezoidale(cote, Tc, A, B, Fex, per, ex1, ey1, eu, ev, sigma0, pu, pv, Verif, surface)
            End If
        End If

        If Verif = False Then Exit Sub 'arrêter si erreur dans Surfpentagonale

        Mey = Fex * ey
        Mex = Fex * ex

        rtf.WriteStartGroup()
        rtf.WriteString("Suivant OX : Moment = " & Mex.ToString("#0.000") & " MN.m  Excentricité = " & ex.ToString("#0.000") & " m  ex/A = " & ex1.ToString("#0.000"))
        rtf.NewLine()
        rtf.WriteString("Suivant OY : Moment = " & Mey.ToString("#0.000") & " MN.m  Excentricité = " & ey.ToString("#0.000") & " m  ey/B = " & ey1.ToString("#0.000"))
        rtf.NewLine()

        ' A zero pu makes the zero-stress line parallel to the x axis at y = −1/pv, and a zero pv
        ' makes it parallel to the y axis at x = −1/pu.
        If pu = 0 Then
            x1 = 0
            x2 = A
            y1 = -1 / pv
            y2 = y1
        Else
            If pv = 0 Then
                y1 = B
                y2 = 0
                x1 = -1 / pu
                x2 = x1
            Else
                ' Point 1 is where the line meets x = 0, moved to the edge y = B when that
                ' crossing lies above the footing. Point 2 is where it meets y = 0, moved to the
                ' edge x = A in the same way.
                y1 = -1 / pv
                x1 = 0
                If y1 > B Then
                    x1 = -(1 + pv * B) / pu
                    y1 = B
                End If
                x2 = -1 / pu
                y2 = 0
                If x2 > A Then
                    y2 = -(1 + pu * A) / pv
                    x2 = A
                End If
            End If
        End If
        ' Later matches override earlier ones, and if no case matches the area stays 0.
        If x2 = A And y1 = B Then
            aire = (A - x1) * (B - y2) / 2
        End If
        ' E.g. A = 2, B = 3, pu = 0, pv = −1/1.5 give x1 = 0, x2 = 2, y1 = y2 = 1.5, so the area
        ' is 6 − 2·3/2 = 3 m² and a_contact is 50 %. The exact equality tests work because the
        ' points were assigned A, B or 0 directly.
        If x1 = 0 And x2 = A Then
            aire = A * B - A * (y1 + y2) / 2
        End If
        If y1 = B And y2 = 0 Then
            aire = A * B - (x1 + x2) * B / 2
        End If
        ' The fully compressed case lands here: pu = pv = −1000 give x2 = y1 = 0.001, which
        ' removes only 0.0000005 m², so the area is practically A·B.
        If x1 = 0 And y2 = 0 Then
            aire = A * B - x2 * y1 / 2
        End If

        'Ecriture dans fenetre et calcul surface de contact
        a_contact = aire / (A * B) * 100
        a_semelle = A * B

        Select Case surface
            Case 1
                rtf.WriteString("Forme de la surface comprimée: triangulaire")
                rtf.NewLine()
            Case 2
                rtf.WriteString("Forme de la surface comprimée: trapézoïdal")
                rtf.NewLine()
            Case 3
                rtf.WriteString("Forme de la surface comprimée: de type pentagone")
                rtf.NewLine()
            Case 4
                rtf.WriteString("Forme de la surface comprimée: semelle entièrement comprimé")
                rtf.NewLine()
        End Select

        If surface <> 4 Then
            rtf.WriteString("Coordonnées des deux points d'intersection:")
            rtf.NewLine()
            rtf.WriteString("Point 1:  x1 =" & x1.ToString("#0.000") & " m     y1 = " & y1.ToString("#0.000") & " m")
            rtf.NewLine()
            rtf.WriteString("Point 2:  x2 =" & x2.ToString("#0.000") & " m     y2 = " & y2.ToString("#0.000") & " m")
            rtf.NewLine()
        Else
            ' For the fully compressed case the ByRef points are returned as zero instead of the
            ' 0.001 values, and no points are printed.
            y1 = 0
            x1 = 0
            y2 = 0
            x2 = 0
        End If
        rtf.WriteString("Contrainte maximun = " & sigma0.ToString("#0.000") & " MPa")
        rtf.NewLine()
        rtf.WriteString("Aire semelle = " & a_semelle.ToString("#0.000") & " m2   :  Aire de contact = " & aire.ToString("#0.000") & " m2")
        rtf.NewLine()
        rtf.WriteString("Soit " & a_contact.ToString("#0.0") & " % de l'aire de la semelle")
        rtf.NewLine()

        rtf.WriteEndGroup()

    End Sub

    'Pour PFV  ex et ey sont les excentricités
    'Calcul de la surface semelle comprimée ainsi que de la contrainte maximal triangulaire

    Private Sub surftriangulaire(ByVal Tc As Integer, ByVal A As Double, ByVal B As Double, ByVal Fex As Double,
                                ByVal ex1 As Double, ByVal ey1 As Double, ByRef Sx As Double, ByRef pu As Double, ByRef pv As Double)
        'Pour PUF Tc = 1 for PFV Tc= 2
        Dim TraU, TraV As Double

        ' Both modes build a triangle with legs TraU along x and TraV along y. For Tc = 1 the legs
        ' are four times Ui and Vi; other modes use three times (0.5 − ratio)·side.
        If Tc = 1 Then
            Dim Ui, Vi As Double
            Ui = (0.5 - ex1) * A
            Vi = (0.5 - ey1) * B
            Sx = 3 * Fex / 8 / Ui / Vi 'Contrainte à l'origine
            TraU = 4 * Ui
            TraV = 4 * Vi
        Else
            TraU = 3 * A * (0.5 - ex1)
            TraV = 3 * B * (0.5 - ey1)
            Sx = 2 * Fex / TraU / TraV
        End If

        Dim Dens As Double
        Dens = TraU * TraV - B * TraU - A * TraV
        pu = TraV / Dens
        pv = TraU / Dens

    End Sub

    'Dans le cas pentagonal pour PUF et PFV

    Private Sub surfpentagonale(ByVal Tc As Integer, ByVal A As Double, ByVal B As Double, ByVal Fex As Double,
                               ByVal ex1 As Double, ByVal ey1 As Double, ByVal x3 As Double, ByVal h3 As Double, ByRef sx As Double, ByRef pu As Double, ByRef pv As Double, ByRef Verif As Boolean)
        ''if erreur Verif=false

        Dim n, i As Integer
        Dim sig, alpha, beta, ronc, U0, V0, u, v, b1, Ain As Double
        Dim epsilon, fu, fv, teta1(22), teta2(22), rou(22), rov(22) As Double
        Dim F0 As Double

        '' Fonctionne avec Tc=1 ou 2

        epsilon = 0.0000001

        ' x3 and h3 receive eu and ev from the callers. For Tc = 1 each pass samples n + 1 = 21
        ' values of teta1 from fu down to fv and stops at the first one whose rov falls below h3.
        ' That single step becomes the next interval, twenty times narrower, until rov at its left
        ' end is within epsilon of h3.
        n = 20
        If Tc = 1 Then
            'Section triangulaire
            fu = 1
            fv = epsilon  'on fait varier  u1 de  fu à  fv
            Do
                ' Déterminer l'intervalle de la fonction
                For i = 1 To n + 1
                    ' teta1 = function(teta) et ceta2 = funtion 2(teta) ou teta angle plan pentagonal unité
                    teta1(i) = fu - (i - 1) * (fu - fv) / n
                    ' For nonzero alpha, teta2 is the root (−beta + √(beta² − alpha·sig))/alpha of
                    ' alpha·t² + 2·beta·t + sig = 0.
                    alpha = teta1(i) * teta1(i) * (teta1(i) - 2 - 4 * x3)
                    beta = 1 - 6 * x3 + 12 * x3 * teta1(i)
                    sig = -12 * x3 * teta1(i)
                    If alpha <> 0 Then
                        teta2(i) = (-beta + Math.Sqrt(beta * beta - alpha * sig)) / alpha
                    Else
                        teta2(i) = sig / 2 / beta
                    End If
                    ' ro = m(i) = section pentagonal unite pr teta1 et teta2 fonction de geométrie de la section triangulaire
                    ronc = (teta1(i) * teta1(i) * teta2(i) * teta2(i) + 3 * (teta1(i) - 2 * teta1(i) * teta2(i) + teta2(i)))
                    rou(i) = 0.25 * teta2(i) * (2 - teta1(i) * teta1(i) * teta2(i) * (2 - teta1(i))) / ronc
                    rov(i) = 0.25 * teta1(i) * (2 - teta1(i) * teta2(i) * teta2(i) * (2 - teta2(i))) / ronc
                    If rov(i) < h3 Then Exit For
                Next i
                fu = teta1(i - 1)
                fv = teta1(i)
            Loop While (Math.Abs(rov(i - 1) - h3) >= epsilon)

            U0 = teta1(i - 1)
            V0 = teta2(i - 1)
            ' The solution is taken at the left end teta1(i−1), whose rov passed the epsilon test.
            ' F0 scales the mean pressure Fex/(A·B) into sx.
            F0 = 6 * (U0 + V0 - U0 * V0) / ((U0 * V0) ^ 2 - 6 * U0 * V0 + 3 * (U0 + V0))
            sx = F0 * Fex / A / B
            Ain = (1 - U0) * A
            b1 = (1 - V0) * B
            'Déterminer ou se situe l'équation triangulaire
            If ex1 >= ey1 Then
                ' The line crosses y = 0 at V0·A and x = 0 at U0·B. When ey1 is larger the roles
                ' swap, since A − Ain = U0·A and B − b1 = V0·B.
                pu = -1 / V0 / A
                pv = -1 / U0 / B
            End If
            If ex1 < ey1 Then
                pu = -1 / (A - Ain)
                pv = -1 / (B - b1)
            End If
        Else ' Pour Pfv
            ' Lance la fonction racineequation
            racineequation(B, n, epsilon, ex1, ey1, u, v, Verif)
            If Verif = False Then Exit Sub
            ' racineequation supplies only u, and v is derived from it. The line pu = −1/v, pv =
            ' −1/u cuts the corner at the origin with legs v and u, which matches the area A·B −
            ' u·v/2 used for sx and the x1 = 0, y2 = 0 case in Calcul_Ralnoro.
            v = 1.5 * A - A * ex1 / 2 / B / ey1 * (3 * B - 2 * u)
            U0 = u / B
            V0 = v / A
            sx = Fex / (A * B - u * v / 2)
            pu = -1 / v
            pv = -1 / u
        End If

    End Sub

    ''' <summary>
    ''' b1 is the side across the main eccentricity and q the side along it. x3 and h3 are the
    ''' smaller and larger ratios, and m1 and m2 are the compressed depths measured from one edge at
    ''' its two ends.
    ''' </summary>
    Private Sub surftrapezoidale(ByVal b1 As Double, ByVal Tc As Integer, ByVal A As Double, ByVal B As Double, ByVal Fex As Double, ByVal q As Double,
                                 ByVal ex1 As Double, ByVal ey1 As Double, ByVal x3 As Double, ByVal h3 As Double, ByRef sx As Double, ByRef pu As Double, ByRef pv As Double, ByRef Verif As Boolean, ByRef surface As Integer)
        'Marche pour PUF et PFV pour PFV Tc= 2

        Dim y3 As Double
        Dim c, d As Double
        Dim m1, m2, Dens As Double
        Dim Aire As Double

        ' Aire is q·(0.5 − h3), the distance from the resultant to the near edge; for Tc = 1 it
        ' scales m1, m2 and sx.
        Aire = q / 2 - h3 * q

        If Tc = 1 Then
            ' With no transverse eccentricity c = d = 3 and y3 = 18/27 = 2/3, so m1 = m2 = 3·Aire.
            ' E.g. q = 2, h3 = 0.25 give a depth of 1.5 and sx = 4·Fex/(3·b1).
            If x3 = 0 Then
                c = 3
                d = 3
            Else
                Dens = (12 * x3 * x3 - 4 * x3 + 1) ^ 2 - 4 * (12 * x3 - 3) * x3 * (1 + 4 * x3 * x3)
                c = (-12 * x3 * x3 + 4 * x3 - 1 + Math.Sqrt(Dens)) / (2 * x3 * (4 * x3 * x3 + 1))
                d = c * (2 * c + 1 / x3 - 4) / (1 / x3 - 4 * (1 + x3 * c))
            End If
            y3 = 6 * d / (d * d + c * d + c * c)
            sx = y3 * Fex / b1 / Aire
            m1 = c * q * (0.5 - h3)
            m2 = d * q * (0.5 - h3)

        Else  ' Pour PFV
            ' Aire is recomputed here, and m1 and m2 split it around x3. sx is Fex over the
            ' trapezoid area b1·(m1 + m2)/2; e.g. q = 2, h3 = 0.25, x3 = 0 give m1 = m2 = 1 and sx
            ' = Fex/b1.
            Aire = q * (1 - 2 * h3) / (1 + 12 * x3 * x3)
            m2 = Aire * (1 + 6 * x3)
            m1 = Aire * (1 - 6 * x3)
            sx = Fex / (b1 * (m1 + m2) / 2)
        End If

        ' When ey1 is larger the line meets the edge y = B at depth m1 for x = 0 and m2 for x = A.
        ' Otherwise it meets the edge x = A at depth m1 for y = 0 and m2 for y = B.
        If ex1 < ey1 Then
            pv = 1 / (m1 - B)
            pu = (m1 - m2) / A / (B - m1)
        Else
            pu = 1 / (m1 - A)
            pv = (m1 - m2) / B / (A - m1)
        End If

        ' A compressed length longer than q reaches the next edge, so the pentagonal solution
        ' overwrites sx, pu and pv, and the surface becomes pentagonal.
        If m2 > q Then 'Check if pentagonal is true
            ' fonction pour teta1 et teta2 de longueur m UV ou 3
            surfpentagonale(Tc, A, B, Fex, ex1, ey1, x3, h3, sx, pu, pv, Verif)
            surface = 3
        End If


    End Sub
    ' Cas où la semelle est entièrement comprimée pour PUF et PFV

    Private Sub sectentierementcomp(ByVal b1 As Double, ByVal Tc As Integer, ByVal A As Double, ByVal B As Double, ByVal Fex As Double, ByVal q As Double,
    ByVal x3 As Double, ByVal h3 As Double, ByRef sx As Double, ByRef pu As Double, ByRef pv As Double)
        ' Fex/(b1·q) is scaled by both ratios, e.g. x3 = 0.05, h3 = 0.1 give Fex·1.9/(b1·q).
        sx = Fex * (1 + 6 * x3 + 6 * h3) / b1 / q 'contrainte à l'origine
        ' These values put the zero-stress line within 0.001 of the origin.
        pu = -1000.0
        pv = -1000.0
    End Sub

    ''' <summary>
    ''' Brackets a root in [0, B] of a cubic in C built from B, ex1 and ey1, subdividing into n1
    ''' steps per pass, and returns the left end of the last bracket in C5.
    ''' </summary>
    Private Sub racineequation(ByVal B As Double, ByVal n1 As Integer, ByVal pr As Double, ByVal ex1 As Double,
    ByVal ey1 As Double, ByRef C5 As Double, ByRef D5 As Double, ByRef Verif As Boolean)
    Dim C0 As Double, A0 As Double, O0 As Double, D0 As Double, F2 As Double
        Dim F0, F1, v1 As Double, top As Integer

        C0 = 0.0
        A0 = B

        O0 = 3 * B * (ey1 - ex1)
        D0 = 3 * B * (1 + 2 * ey1)
        F0 = 24 * B ^ 3 * ey1 ^ 2

        C5 = C0

        Do
            ' v1 holds the value at the bracket's left end C0, and each sample is compared with
            ' it, so the first sign change ends the scan.
            F1 = 4 * ex1 * C5 ^ 3 + (O0 - D0 * ex1) * 2 * C5 ^ 2 - O0 * D0 * C5 + F0  'Formule float (O(i))
            v1 = F1
            For top = 1 To n1
                C5 = top / n1 * (A0 - C0) + C0
                F1 = 4 * ex1 * C5 ^ 3 + (O0 - D0 * ex1) * 2 * C5 ^ 2 - O0 * D0 * C5 + F0  'Formule float
                If F1 * v1 < 0 Then Exit For
            Next top
            ' top reaches n1 + 1 only when no sample changed sign, and then Verif becomes False.
            If top = n1 + 1 Then
                MessageBox.Show("Pas de solution à l'équation ", "Calcul RalnoRo", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Verif = False
                Exit Do
            End If
            ' C0 must use the old width A0 − C0 before A0 moves, giving the bracket [C5 −
            ' width/n1, C5]. E.g. B = 2, n1 = 20 give widths 0.1, 0.005, 0.00025 and so on.
            C0 = C5 - (A0 - C0) / n1
            A0 = C5
            ' F2 − C0 is half the new width, so the loop ends once the bracket is narrower than
            ' 2·pr.
            F2 = (C0 + A0) / 2
            C5 = C0
        Loop While (Math.Abs(F2 - C0) >= pr)

    End Sub

End Module
