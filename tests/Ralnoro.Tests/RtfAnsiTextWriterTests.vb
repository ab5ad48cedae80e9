Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class RtfAnsiTextWriterTests

    <Fact>
    Public Sub Note_relue_avec_son_texte_et_sa_mise_en_forme()
        Dim sw As New StringWriter()
        Dim rtf As New Ralnoro.RtfAnsiTextWriter(sw, New Font(FontFamily.GenericSerif, 12))
        rtf.Bold = True
        rtf.Underline = True
        ' 16 pt is written as \fs32 in half-points and is read back below as 16.
        rtf.FontSize = 16
        rtf.WriteString("Titre")
        rtf.NewLine()
        rtf.Bold = False
        rtf.Underline = False
        rtf.FontSize = 10
        ' Each character past ASCII is written as a code page 1252 byte, so é becomes \'e9, as
        ' checked below.
        rtf.WriteString("Rédacteur : è ï ² ° ")
        ' Braces and the backslash are escaped, so they come back as text and not as a group or a
        ' \b control word.
        rtf.WriteString("{a}\b")
        rtf.NewParagraph()
        rtf.WriteStartGroup()
        rtf.WriteString("groupe")
        rtf.WriteEndGroup()
        rtf.Generate()

        Dim document As String = sw.ToString()
        Assert.StartsWith("{\rtf1\ansi", document)
        Assert.Contains("R\'e9dacteur", document)

        Dim rtb As New RichTextBox()
        rtb.Rtf = document
        ' \line and \par each read back as a line feed, and TrimEnd drops any that the reader adds
        ' at the end.
        Assert.Equal("Titre" & vbLf & "Rédacteur : è ï ² ° {a}\b" & vbLf & "groupe", rtb.Text.TrimEnd(ChrW(10)))
        rtb.Select(0, 5)
        Assert.True(rtb.SelectionFont.Bold)
        Assert.True(rtb.SelectionFont.Underline)
        Assert.Equal(16.0F, rtb.SelectionFont.SizeInPoints)
        ' Offset 6 skips "Titre" and its line feed, and the next 9 characters are "Rédacteur".
        rtb.Select(6, 9)
        Assert.False(rtb.SelectionFont.Bold)
        Assert.False(rtb.SelectionFont.Underline)
        Assert.Equal(10.0F, rtb.SelectionFont.SizeInPoints)
    End Sub

End Class
