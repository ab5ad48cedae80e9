Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the windows as a user does: fields filled, buttons clicked. Each test runs in a folder
''' of its own, where the window makes resultat when it loads.
''' </summary>
Public Class FenetreTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random folder under the
    ''' temp path, and the notes counted in resultat come only from that test.
    ''' </summary>
    Private ReadOnly _dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _fenetre As Ralnoro.frmRalnoro

    Public Sub New()
        ' The invariant culture makes the fields typed with a dot, such as "0.6", and the figures
        ' compared in the note, such as "1.563", use the same decimal separator.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Directory.CreateDirectory(_dossier)
        ' The current directory must be the test folder before the window is built, because the
        ' window makes resultat when it loads. The current directory is shared by the whole
        ' process, which is why the assembly turns off parallel tests.
        Directory.SetCurrentDirectory(_dossier)
        _fenetre = New Ralnoro.frmRalnoro()
        _fenetre.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, since closing a form removes it from
        ' Application.OpenForms while the loop runs. This also closes the frmEdit that the Edit
        ' test opens.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    Private Sub Calcule(A As String, B As String, P As String, ex As String, ey As String)
        _fenetre.txta.Text = A
        _fenetre.txtb.Text = B
        _fenetre.txtP.Text = P
        _fenetre.txtex.Text = ex
        _fenetre.txtey.Text = ey
        ' PerformClick runs the click handler at once, so the note file and Rtb1 can be checked
        ' right after this returns.
        _fenetre.BtnCalcul.PerformClick()
    End Sub

    <Fact>
    Public Sub Calcul_ecrit_la_note_dans_resultat_et_l_affiche()
        ' A=2, B=3, ex=0.6, ey=0.9 is the triangular case that CalculTests expects to give 1.563
        ' MPa.
        Calcule("2", "3", "1", "0.6", "0.9")

        Dim notes As String() = Directory.GetFiles(Path.Combine(_dossier, "resultat"), "Ndc_Ralnoro_*.rtf")
        Assert.Single(notes)
        Assert.Contains("Contrainte maximun = 1.563 MPa", _fenetre.Rtb1.Text)
        Assert.Contains("Rédacteur : Provisoire", _fenetre.Rtb1.Text)
    End Sub

    <Fact>
    Public Sub Champ_vide_ou_non_numerique_signale_par_EP1()
        ' P is left empty and ey is not a number, so EP1 must flag each of them with its own
        ' message, and no note may be shown.
        Calcule("2", "3", "", "0.6", "x")

        Assert.Equal("le champ n'a pas été renseigné!!", _fenetre.EP1.GetError(_fenetre.txtP))
        Assert.Equal("le champ n'est pas une valeur numérique !!", _fenetre.EP1.GetError(_fenetre.txtey))
        ' An empty string from GetError means no error is set on that field.
        Assert.Equal("", _fenetre.EP1.GetError(_fenetre.txta))
        Assert.Equal("", _fenetre.Rtb1.Text)
    End Sub

    <Fact>
    Public Sub Editer_ouvre_la_note_et_enregistre_le_style_applique()
        Calcule("2", "3", "1", "0.6", "0.9")
        _fenetre.BtnEdit.PerformClick()
        Dim edition As Ralnoro.frmEdit = Application.OpenForms.OfType(Of Ralnoro.frmEdit)().Single()
        ' The bold at the start is only kept because frmEdit sets Rtf after Show.
        edition.RtbEdit.Select(0, 4)
        Assert.True(edition.RtbEdit.SelectionFont.Bold)
        Dim debut As Integer = edition.RtbEdit.Text.IndexOf("Rédacteur : Provisoire")
        Assert.True(debut >= 0)

        ' The nine characters are "Rédacteur".
        edition.RtbEdit.Select(debut, 9)
        Dim style As New Ralnoro.Style_selection With {
            .police = FontFamily.GenericSansSerif, .taille = 14, .gras = True, .italic = True,
            .souligne = True, .barre = True, .couleur = Color.Red, .couleur_fond = Color.Yellow}
        edition.Application_style(style)
        ' The background colour is checked in the box itself, before saving.
        Assert.Equal(Color.Yellow.ToArgb(), edition.Lecture_style().couleur_fond.ToArgb())
        edition.BtnEnregistrer.PerformClick()

        Dim relue As New RichTextBox()
        ' The test takes the first file in resultat, which should be the only note: the one the
        ' calculation wrote and Enregistrer saved over.
        relue.LoadFile(Directory.GetFiles(Path.Combine(_dossier, "resultat"))(0))
        relue.Select(relue.Text.IndexOf("Rédacteur"), 9)
        Dim lu As Font = relue.SelectionFont
        Assert.Equal(FontFamily.GenericSansSerif.Name, lu.FontFamily.Name)
        Assert.Equal(14.0F, lu.Size)
        Assert.True(lu.Bold And lu.Italic And lu.Underline And lu.Strikeout)
        ' Mono's RichTextBox writes no background colour into RTF: the file keeps the other seven.
        Assert.Equal(Color.Red.ToArgb(), relue.SelectionColor.ToArgb())
    End Sub

End Class
