Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.DateTime

Public Class frmRalnoro
    Dim Dossier_Resultat As String ' Nom du dossier contenant les résultats (note de calcul éditée.)
    Dim Note_de_Calcul As String 'Nom de la note de calcul éditée.


    Private Sub BtnCalcul_Click(sender As Object, e As EventArgs) Handles BtnCalcul.Click

        'Paramétrages

        'Déclaration et initialisation des variables du programme.

        Dim Verif As Boolean = True 'Variables servant à vérifier si la saisie des données à été bien effectuée par l'utilisateur. Après cette vérification, il n'est pas rare que la saisie d'une donnée à été mal effectuée (utilisateur distrait.).

        'Dimensions de la semelle
        Dim A As Double
        Dim B As Double

        Dim ex As Double 'Excentricité suivant la largeur B en m
        Dim ey As Double 'Excentricité suivant la longueur A en m
        Dim Pu As Double 'Charge agissant sur la semelle en MN
        Dim Tc As Integer 'Type de contrainte sous semelle (triangulaire ou constante.)
        Dim Surface As Integer

        'Points d'intersection de la ligne de contrainte nulle avec les bords de la semelle en m
        Dim x1 As Double
        Dim y1 As Double
        Dim x2 As Double
        Dim y2 As Double

        Try

            'Récupération du nom du lieu - Récupération de l'auteur - Récupération de la date de création + modification pour la note de calcul.

            Dim Auteur As String = "Provisoire"
            Dim Lieu As String = "Provisoire"

            Call Lecture(A, B, ex, ey, Pu, Tc, Verif)

            'Création de la note de calcul.

            Dim oRich As RtfAnsiTextWriter

            'Création variables pour le stockage de thetext avant création du fichier rtf. 
            Dim datestring As String
            Dim Contenu_Ndc As String
            ' The RTF is built in memory and written to disk in one step once the calculation has
            ' filled it.
            Dim sw As New StringWriter() 'Il existe un bug avec la classe RtfTextWriter ou RtfAnsiTextWriter lorsqu'on veut mettre plusieur paramètres comme paramètre de suite. Par exemple owrit.Write("Toto") suivi deouvrit.WriteLine("16,3 °C").
            oRich = New RtfAnsiTextWriter(sw, New Font(FontFamily.GenericSerif, 12, FontStyle.Regular))
            'Titre note de calcul

            oRich.Bold = True
            oRich.FontSize = 16
            oRich.Underline = True
            oRich.WriteString("Note de calcul de dimensionnement  ")
            oRich.NewLine()
            oRich.Bold = False
            oRich.FontSize = 10
            oRich.Underline = False

            oRich.NewParagraph()

            oRich.WriteString("Note de calcul du : ")

            datestring = Mise_en_Forme(Date.Now)

            oRich.WriteString(datestring)
            oRich.NewLine()
            oRich.WriteString("Rédacteur : " & Auteur)
            oRich.NewLine()
            oRich.WriteString("Chantier : " & Lieu)
            oRich.NewLine()
            oRich.WriteString("Logiciel : RalnoRo version 2.0  2016")
            oRich.NewLine()
            oRich.NewLine()

            oRich.FontSize = 12
            oRich.Bold = True
            oRich.Underline = True
            oRich.WriteString("1 - Rappel des hypothèses")
            oRich.Bold = False
            oRich.FontSize = 10
            oRich.Underline = False
            oRich.NewLine()
            oRich.NewLine()

            oRich.WriteString("Semelle rectangulaire de dimension " & A.ToString("0.00") & " m x " & B.ToString("#.00") & " m.")
            oRich.NewLine()

            oRich.WriteString("Charge appliquée: " & Pu.ToString("0.000") & " MN - excentricité suivant x: " & ex.ToString("#0.00") & " m - excentricité suivant y: " & ey.ToString("#0.00") & " m.")
            oRich.NewLine()

            ' Lecture sets Tc to 1 when the triangular button is checked and to 2 otherwise. That
            ' button is checked by default.
            If Tc = 1 Then ' 1 Si contrainte triangulaire , 2 Si contrainte constante
                oRich.WriteString("Répartition linéaire des contraintes sous semelle - Calcul suivant circulaire ITBTP série Z n°16 du 23 octobre 1946 de L. HAN. ")
                oRich.NewLine()
            Else
                oRich.WriteString("Répartition constante des contraintes sous semelle")
                oRich.NewLine()
            End If
            oRich.NewLine()

            oRich.FontSize = 12
            oRich.Bold = True
            oRich.Underline = True
            oRich.WriteString("2 - Calculs")
            oRich.Bold = False
            oRich.FontSize = 10
            oRich.Underline = False

            ' Calcul_Ralnoro receives oRich, so its output comes after this heading and before
            ' Generate.
            oRich.NewLine()
            oRich.NewLine()

            'Calculs.

            Calcul.Calcul_Ralnoro(A, B, ex, ey, Pu, Tc, x1, y1, x2, y2, Surface, oRich, Verif)

            'Note de calcul et résultats.
            Dossier_Resultat = Directory.GetCurrentDirectory & "\resultat"
            ' The name only changes once a second. A second run within the same second gives the
            ' same name, and WriteAllText then replaces that file.
            Note_de_Calcul = "Ndc_Ralnoro_" & Mise_en_Forme(DateTime.Now) & ".rtf"

            'Une fois que le calcul relatif au dimensionnement est terminée, on peut écrire toutes les données dans la note de calcul ;) :p 
            oRich.Generate()
            ' sw is read only after Generate, so the text includes everything written into oRich,
            ' including the calculation section.
            Contenu_Ndc = sw.ToString()

            'Mise à jour du contenu de la note de calcul. 
            System.IO.File.WriteAllText(Dossier_Resultat & "\" & Note_de_Calcul, Contenu_Ndc)

            ' The report file has already been written at this point. The drawing and the preview
            ' follow only if every input passed the check in Lecture.
            If Verif = True Then

                'Affichage graphique.

                affichage(y1, x1, y2, x2, A, B, Surface, ey, ex)

                'Visualisation de la note de calcul.

                Rtb1.LoadFile(Dossier_Resultat & "\" & Note_de_Calcul)

            End If

        Catch exc As Exception

            'Erreur lors du calcul --> Affichage du message d'erreur.

            MessageBox.Show("Erreur:  " & vbCrLf & exc.Message & vbCrLf & exc.StackTrace, "RalnoRo", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Every box is checked, even after a failure, so each bad field gets its own error icon. A
    ''' field that fails is not assigned and keeps the caller's value, which is 0 from the Dim. The
    ''' text is converted implicitly, and only after IsNumeric has accepted it.
    ''' </summary>
    Private Sub Lecture(ByRef A As Double, ByRef B As Double, ByRef ex As Double, ByRef ey As Double, ByRef Pu As Double, ByRef Tc As Integer, ByRef Verif As Boolean)

        'Sub servant à lire toutes les informations relatives au dimensionnement - Récupération des données à partir de l'interface graphique.

        If gestionderreur(txta) = True Then
            A = txta.Text
        Else
            Verif = False
        End If

        If gestionderreur(txtb) = True Then
            B = txtb.Text
        Else
            Verif = False
        End If

        If gestionderreur(txtex) = True Then
            ex = txtex.Text
        Else
            Verif = False
        End If

        If gestionderreur(txtey) = True Then
            ey = txtey.Text
        Else
            Verif = False
        End If

        If gestionderreur(txtP) = True Then
            Pu = txtP.Text
        Else
            Verif = False
        End If

        If RbtnTriangulaire.Checked = True Then
            Tc = 1
        Else
            Tc = 2
        End If

    End Sub


    'Récupération des données et gestion d'erreur

    Private Function gestionderreur(champ As TextBox) As Boolean

        ' Function permettant de gérer les erreurs. Fonction renvoyant la valeur vrai en cas de bonne saisie de la donnée par l'utilisateur et faux en cas d'impossibilité de la conv
        If champ.Text = "" Then
            ' The empty case is tested first so that a blank box gets its own message instead of
            ' the non-numeric one.
            EP1.SetError(champ, "le champ n'a pas été renseigné!!")
            Return False
        ElseIf IsNumeric(champ.Text) = False Then
            EP1.SetError(champ, "le champ n'est pas une valeur numérique !!")
            Return False
        Else
            ' An empty message clears the icon left by an earlier failed attempt.
            EP1.SetError(champ, "")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Date.Now reaches this function already converted to text in the current culture. Example:
    ''' "19/05/2014 14:30:05" becomes "19_05_2014_14_30_05". The same form is also printed in the
    ''' report heading.
    ''' </summary>
    Private Function Mise_en_Forme(ByVal texte As String) As String

        'Sub permettant de mettre en forme les champ de type date dans le programme. En effet : l'opération suivante --> Date.Nom() produit un caractère "/" invalide pour l'attribution d'un nom(impossiblité d'enregistrer un fichier avec un nom de type String=date.nom avec date.nom= 19/05/2014). Il est nécessaire de changer ce caractère par un " ". Il existe une function prédéfinie par visual basic nommé REPLACE. Par contre, il faut effectuer des remplacement successifs pour obtenir le résultat escompté.
        texte = Replace(texte, "/", "_")
        texte = Replace(texte, " ", "_")
        texte = Replace(texte, ":", "_")
        Return texte

    End Function

    ''' <summary>
    ''' Draws the footing in Pb2 with B across and A downward. x1,y1 and x2,y2 are read as distances
    ''' in metres from the footing's top-left corner and are scaled like the sides. The caller
    ''' passes its ey as ex and its ex as ey, so the horizontal offset of P comes from the input ey;
    ''' it swaps each point's x and y likewise.
    ''' </summary>
    Private Sub affichage(x1 As Double, y1 As Double, x2 As Double, y2 As Double, A As Double, B As Double, surface As Integer, ex As Double, ey As Double)

        'Sub permettant l'affichage graphique de la semelle.

        'Déclaration et initialisation des variables

        'Dimensions 
        Dim Hautpb2 As Integer 'Hauteur du carré comme cadre
        Dim Lpb2 As Integer 'Largeur du carré comme cadre
        Dim RapportY As Double 'Constante de mise à l'échelle
        Dim RapportX As Double 'Constante de mise à l'échelle
        Dim decalageY As Integer 'Constante de mise à l'échelle
        Dim decalageX As Integer 'Constante de mise à l'échelle

        'Graphisme
        Dim G1 As Graphics
        ' Clear wipes the previous drawing, so each calculation starts from a blank box.
        G1 = Pb2.CreateGraphics
        G1.Clear(Color.White)


        Dim ourPen1 As New Pen(Color.Black, 1)
        Dim ourPen2 As New Pen(Color.Black, 2)
        Dim fill As New SolidBrush(Color.LightSkyBlue)
        Dim ourFont As New Font("Times New Roman", 8, FontStyle.Regular)

        Lpb2 = Pb2.Width
        Hautpb2 = Pb2.Height

        'Dessin des axes

        G1.DrawLine(ourPen1, 10, 5, 10, 100) ' Axe Y
        G1.DrawLine(ourPen1, 5, 95, 10, 100) ' Courbe Axe Y Bas
        G1.DrawLine(ourPen1, 15, 95, 10, 100) ' Courbe Axe Y haut
        G1.DrawString("X", ourFont, Brushes.Black, 5, 105)


        G1.DrawLine(ourPen1, 5, 10, 100, 10) ' Axe X
        G1.DrawLine(ourPen1, 95, 5, 100, 10) ' Courbe Axe X droit
        G1.DrawLine(ourPen1, 95, 15, 100, 10) ' Courbe Axe X Bas
        G1.DrawString("Y", ourFont, Brushes.Black, 105, 1)

        'Calcul des échelles - coefficient de multiplication et décalage

        RapportY = ((Lpb2 - 30) / B) ' Echelle La repère est trop grand selon Y
        ' Subtracting 30 px leaves a 15 px margin on each side of the footing.
        RapportX = ((Hautpb2 - 30) / A) ' Echelle La repère est trop grand selon x
        'Réglage de l'échelle selon x 
        If RapportY > RapportX Then
            RapportY = RapportX
        End If
        'Calcul du décalage pour centrer la semelle
        decalageY = ((Hautpb2 - A * RapportY) / 2)
        ' Both offsets use RapportY, the single kept factor. With the numbers above, decalageY =
        ' (188 - 158) / 2 = 15 and decalageX = (312 - 237) / 2 = 37.5, which is stored as 38 in
        ' the Integer.
        decalageX = ((Lpb2 - B * RapportY) / 2)

        ' Dessin de la semelle
        G1.DrawRectangle(ourPen1, decalageX, decalageY, CSng(B * RapportY), CSng(A * RapportY))

        Dim pt1 As New Point(decalageX + (RapportY * x1), decalageY + (RapportY * y1)) '1st point
        ' The 1 px lift is there for the same reason as the inward corner offsets: it keeps the
        ' point inside the outline.
        Dim pt2 As New Point(decalageX + (RapportY * x2), decalageY + (RapportY * y2) - 1) '2e point

        Dim pt As Rectangle 'Déclaration du point d'applicication de la charge

        'Calcul du coin opposé le plus éloigné du point d'application de la charge pour la surface comprimée
        Select Case surface
            Case 1 'Surface comprimée triangulaire
                Dim d2 As Double
                Dim D22 As Double
                Dim D23 As Double
                Dim D24 As Double
                Dim pt5 As New Point '5eme point
                pt5 = Nothing
                ' These four values are squared pixel distances from the load point to the
                ' top-left, top-right, bottom-left and bottom-right corners. No square root is
                ' taken because they are only compared. On a tie, the else branch wins.
                d2 = (((decalageX + (B * RapportY / 2)) + ex * RapportY - decalageX) ^ 2) + (((decalageY + (A * RapportY / 2)) + ey * RapportY - decalageY) ^ 2)
                D22 = (((decalageX + (B * RapportY / 2)) + ex * RapportY - (decalageX + (B * RapportY))) ^ 2) + (((decalageY + (A * RapportY / 2)) + ey * RapportY - decalageY) ^ 2)
                D23 = (((decalageX + (B * RapportY / 2)) + ex * RapportY - decalageX) ^ 2) + (((decalageY + (A * RapportY / 2)) + ey * RapportY - (decalageY + (A * RapportY))) ^ 2)
                D24 = (((decalageX + (B * RapportY / 2)) + ex * RapportY - (decalageX + (B * RapportY))) ^ 2) + (((decalageY + (A * RapportY / 2)) + ey * RapportY - (decalageY + (A * RapportY))) ^ 2)
                If d2 < D22 Then
                    If d2 < D23 Then
                        If d2 < D24 Then
                            pt5 = New Point(decalageX, decalageY) ' 5eme point
                        Else
                            pt5 = New Point(decalageX + (B * RapportY), decalageY + (A * RapportY)) ' 5eme point
                        End If
                    Else
                        If D23 < D24 Then
                            pt5 = New Point(decalageX, decalageY + (A * RapportY)) ' 5eme point
                        Else
                            pt5 = New Point(decalageX + (B * RapportY), decalageY + (A * RapportY)) ' 5eme point
                        End If
                    End If
                Else
                    If D22 < D23 Then
                        If D22 < D24 Then
                            pt5 = New Point(decalageX + (B * RapportY), decalageY) ' 5eme point
                        Else
                            pt5 = New Point(decalageX + (B * RapportY), decalageY + (A * RapportY)) ' 5eme point
                        End If
                    Else
                        If D23 < D24 Then
                            pt5 = New Point(decalageX, decalageY + (A * RapportY)) ' 5eme point
                        Else
                            pt5 = New Point(decalageX + (B * RapportY), decalageY + (A * RapportY)) ' 5eme point
                        End If
                    End If
                End If

                Dim myPoints5() As Point = {pt1, pt2, pt5}
                G1.FillPolygon(fill, myPoints5)
            Case 2 'Surface comprimée trapézoidale Type 1
                ' The corners are moved 1 px inward so the fill stays inside the 1 px outline of
                ' the footing.
                Dim pt6 As New Point(decalageX + 1, decalageY + (RapportY * A) - 1)  '6eme point
                Dim pt7 As New Point(decalageX + (RapportY * B) - 1, decalageY + (RapportY * A) - 1)  '7eme point
                Dim myPoints6() As Point = {pt1, pt2, pt6, pt7}
                G1.FillPolygon(fill, myPoints6)

                'Coin opposés +1, on trace ici une double ligne, ce qui n'est pas l'objectif initial = Trapèze Type 2

            Case 3 'Surface comprimée trapézoidale Type 2
                Dim pt6 As New Point(decalageX + 1, decalageY + (RapportY * A) - 1)  '6eme point
                Dim pt7 As New Point(decalageX + (RapportY * B) - 1, decalageY + (RapportY * A) - 1)  '7eme point
                Dim pt8 As New Point(decalageX + (RapportY * B) - 1, decalageY + 1)  '8eme point
                Dim myPoints7() As Point = {pt1, pt2, pt6, pt7, pt8}
                G1.FillPolygon(fill, myPoints7)

            Case 4 'Surface comprimée rectangulaire
                ' pt1 and pt2 are replaced here so the fill covers the whole footing. The "1" and
                ' "2" labels below still use x1,y1 and x2,y2, so they can sit away from the filled
                ' corners.
                pt1 = New Point(decalageX + 1, decalageY + 1) 'Régle le problème d'affichage trapézoidale type 1 et 2
                pt2 = New Point(decalageX + 1, decalageY + (RapportY * A) - 1) 'Régle le problème d'affichage trapézoidale type 1 et 2
                Dim pt11 As New Point(decalageX + (RapportY * B) - 1, decalageY + (RapportY * A) - 1)  '11ème point
                Dim pt12 As New Point(decalageX + (RapportY * B) - 1, decalageY + 1)  '12ème point
                Dim myPoints8() As Point = {pt1, pt2, pt11, pt12}
                G1.FillPolygon(fill, myPoints8)
        End Select

        'Affichage des points du polygone

        G1.DrawString("1", ourFont, Brushes.Black, CInt(decalageX + (RapportY * x1)) + 1, CInt(decalageY + (RapportY * y1)) + 1) ' 1st point
        G1.DrawString("2", ourFont, Brushes.Black, CInt(decalageX + (RapportY * x2)) + 1, CInt(decalageY + (RapportY * y2)) + 1) ' 2e point

        'Affichage du point d'application de la charge

        G1.DrawLine(ourPen1, CSng(decalageX + (RapportY * B / 2) - 3), CSng(decalageY + (RapportY * A / 2)), CSng(decalageX + (RapportY * B / 2) + 3), CSng(decalageY + (RapportY * A / 2)))
        G1.DrawLine(ourPen1, CSng(decalageX + (RapportY * B / 2)), CSng((decalageY + (RapportY * A / 2)) - 3), CSng(decalageX + (RapportY * B / 2)), CSng((decalageY + (RapportY * A / 2)) + 3))
        ' A 6 x 6 box shifted by 3 px centres the circle on the load point. The cross drawn just
        ' above marks the footing centre, which lets the offset be seen.
        pt = New Rectangle(decalageX + (RapportY * B / 2) + (ex * RapportY) - 3, decalageY + (RapportY * A / 2) + (ey * RapportY) - 3, 6, 6)
        G1.DrawEllipse(ourPen2, pt)
        G1.DrawString("P", ourFont, Brushes.Black, CInt(decalageX + (RapportY * B / 2) + (RapportY * ex) + 5), CInt((decalageY + (RapportY * A / 2)) + (RapportY * ey) + 5))
        G1.Dispose()
        ourPen1.Dispose()
        ourPen2.Dispose()
        fill.Dispose()
        ourFont.Dispose()

    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click

        Try

            'Afficher la note de calcul.

            Dim frmEdit As New frmEdit

            ' Until a calculation has run, both fields are Nothing, so the path passed is just
            ' "\".
            Call frmEdit.Affichage_frmEdit(Dossier_Resultat & "\" & Note_de_Calcul)
        Catch ex As Exception

            'Gestion d'erreur.

            Dim msg As String = "Erreur lors de l'édition de la note de calcul: " & vbCrLf & ex.Message & ex.StackTrace
            MsgBox(msg, MsgBoxStyle.Critical, Me.Text)

        End Try

    End Sub

    Private Sub frmRalnoro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'A l'ouverture de l'interface graphique, création du dossier resultat pour le stockage des notes de calculs(Ndc).

        If My.Computer.FileSystem.DirectoryExists(Directory.GetCurrentDirectory & "\resultat") = False Then
            ' The results folder is created only here, relative to the current directory at load.
            ' WriteAllText does not create missing folders.
            My.Computer.FileSystem.CreateDirectory(Directory.GetCurrentDirectory & "\resultat")
        End If

    End Sub
End Class
