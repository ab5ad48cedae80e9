Public Class frmEdit
    Dim Chemin As String ' Chemin de la note de calcul éditée.

    ''' <summary>
    ''' Shows the note in the editor. A path that cannot be read throws to the caller, which shows
    ''' the error, before the window opens. The note goes into the box once the window is shown:
    ''' Mono's RichTextBox drops the formatting of what it is given before its handle exists.
    ''' </summary>
    Public Sub Affichage_frmEdit(ByVal chemin_note As String)
        Dim note As String = System.IO.File.ReadAllText(chemin_note)
        Chemin = chemin_note
        Me.Show()
        RtbEdit.Rtf = note
    End Sub

    ''' <summary>
    ''' Reads the formatting of the selected text. A selection of several fonts has no
    ''' SelectionFont, and then the editor's font stands for it.
    ''' </summary>
    Friend Function Lecture_style() As Style_selection
        Dim police As Font = If(RtbEdit.SelectionFont, RtbEdit.Font)
        Dim style As New Style_selection
        style.police = police.FontFamily
        style.taille = police.Size
        style.gras = police.Bold
        style.italic = police.Italic
        style.souligne = police.Underline
        style.barre = police.Strikeout
        style.couleur = RtbEdit.SelectionColor
        style.couleur_fond = RtbEdit.SelectionBackColor
        Return style
    End Function

    Friend Sub Application_style(ByVal style As Style_selection)
        RtbEdit.SelectionFont = Police_du_style(style)
        RtbEdit.SelectionColor = style.couleur
        RtbEdit.SelectionBackColor = style.couleur_fond
    End Sub

    Private Function Police_du_style(ByVal style As Style_selection) As Font
        Dim forme As FontStyle = FontStyle.Regular
        If style.gras Then forme = forme Or FontStyle.Bold
        If style.italic Then forme = forme Or FontStyle.Italic
        If style.souligne Then forme = forme Or FontStyle.Underline
        If style.barre Then forme = forme Or FontStyle.Strikeout
        Return New Font(style.police, style.taille, forme)
    End Function

    Private Sub BtnPolice_Click(sender As Object, e As EventArgs) Handles BtnPolice.Click
        Dim style As Style_selection = Lecture_style()
        FD1.Font = Police_du_style(style)
        FD1.Color = style.couleur
        If FD1.ShowDialog() = DialogResult.OK Then
            style.police = FD1.Font.FontFamily
            style.taille = FD1.Font.Size
            style.gras = FD1.Font.Bold
            style.italic = FD1.Font.Italic
            style.souligne = FD1.Font.Underline
            style.barre = FD1.Font.Strikeout
            style.couleur = FD1.Color
            Application_style(style)
        End If
    End Sub

    Private Sub BtnFond_Click(sender As Object, e As EventArgs) Handles BtnFond.Click
        Dim style As Style_selection = Lecture_style()
        CD1.Color = style.couleur_fond
        If CD1.ShowDialog() = DialogResult.OK Then
            style.couleur_fond = CD1.Color
            Application_style(style)
        End If
    End Sub

    Private Sub BtnEnregistrer_Click(sender As Object, e As EventArgs) Handles BtnEnregistrer.Click
        RtbEdit.SaveFile(Chemin)
    End Sub

End Class
