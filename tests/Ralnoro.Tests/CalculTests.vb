Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CalculTests

    ''' <summary>
    ''' Runs Calcul_Ralnoro as BtnCalcul_Click does and returns the note's text.
    ''' </summary>
    Private Shared Function Note(A As Double, B As Double, ex As Double, ey As Double, Tc As Integer, ByRef surface As Integer) As String
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim sw As New StringWriter()
        Dim rtf As New Ralnoro.RtfAnsiTextWriter(sw, New Font(FontFamily.GenericSerif, 12))
        Dim x1, y1, x2, y2 As Double
        Dim verif As Boolean = True
        Ralnoro.Calcul.Calcul_Ralnoro(A, B, ex, ey, 1, Tc, x1, y1, x2, y2, surface, rtf, verif)
        Assert.True(verif)
        rtf.Generate()
        Return sw.ToString()
    End Function

    ' Each figure was checked apart: the pressure it gives on its contact area sums to the load
    ' and its resultant falls on the load point.
    <Theory>
    <InlineData(2, 3, 0.1, 0.1, 1, 4, "0.250", "6.000")>  ' entièrement comprimée
    <InlineData(2, 3, 0.6, 0.9, 1, 1, "1.563", "1.920")>  ' triangulaire
    <InlineData(2, 3, 0.5, 0.15, 1, 2, "0.515", "4.433")> ' trapézoïdale
    <InlineData(2, 3, 0.4, 0, 1, 2, "0.370", "5.400")>    ' trapézoïdale, ey = 0
    <InlineData(2, 3, 0.1, 0.6, 1, 3, "0.430", "5.315")>  ' pentagone, ex/A < ey/B
    <InlineData(2, 2, 0.3, 0.3, 1, 3, "0.743", "3.438")>  ' pentagone, ex/A = ey/B
    <InlineData(2, 3, 0.6, 0.9, 2, 1, "0.926", "1.080")>  ' constante, triangulaire
    <InlineData(2, 3, 0.4, 0.15, 2, 2, "0.286", "3.495")> ' constante, trapézoïdale
    <InlineData(2, 3, 0.1, 0.1, 2, 3, "0.188", "5.325")>  ' constante, pentagone par racineequation
    Public Sub Calcul_donne_forme_contrainte_et_aire(A As Double, B As Double, ex As Double, ey As Double, Tc As Integer,
                                                     surface As Integer, contrainte As String, aire As String)
        Dim trouvee As Integer
        Dim texte As String = Note(A, B, ex, ey, Tc, trouvee)
        Assert.Equal(surface, trouvee)
        Assert.Contains("Contrainte maximun = " & contrainte & " MPa", texte)
        Assert.Contains("Aire de contact = " & aire & " m2", texte)
    End Sub

End Class
