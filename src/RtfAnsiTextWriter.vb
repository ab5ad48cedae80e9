Imports System.IO
Imports System.Text

''' <summary>
''' Writes an RTF document in its ANSI form (code page 1252) into a TextWriter. Bold, Underline and
''' FontSize apply to what is written after they change. The document is kept in memory until
''' Generate, which writes it whole, header and font table first, into the TextWriter.
''' </summary>
Public Class RtfAnsiTextWriter

    Private ReadOnly _writer As TextWriter
    Private ReadOnly _font As Font
    Private ReadOnly _corps As New StringBuilder()
    Private ReadOnly _ansi As Encoding = Encoding.GetEncoding(1252)
    Private _etat As RtfWriterState
    Private _bold As Boolean
    Private _underline As Boolean
    Private _fontSize As Single

    Public Sub New(ByVal writer As TextWriter, ByVal font As Font)
        _writer = writer
        _font = font
        _fontSize = font.SizeInPoints
    End Sub

    Public Property Bold() As Boolean
        Get
            Return _bold
        End Get
        Set(ByVal value As Boolean)
            _bold = value
            WriteControlWord(If(value, "\b", "\b0"))
        End Set
    End Property

    Public Property Underline() As Boolean
        Get
            Return _underline
        End Get
        Set(ByVal value As Boolean)
            _underline = value
            WriteControlWord(If(value, "\ul", "\ulnone"))
        End Set
    End Property

    ''' <summary>
    ''' In points; RTF counts half-points, so 12 pt is written \fs24.
    ''' </summary>
    Public Property FontSize() As Single
        Get
            Return _fontSize
        End Get
        Set(ByVal value As Single)
            _fontSize = value
            WriteControlWord("\fs" & CInt(value * 2))
        End Set
    End Property

    Public Sub WriteString(ByVal text As String)
        ' A control word ends at the first character that is not a letter or a digit: the space
        ' that delimits it is swallowed by the reader, so text after text needs none.
        If _etat = RtfWriterState.ControlWord Then _corps.Append(" "c)
        _corps.Append(Echappement(text))
        _etat = RtfWriterState.Character
    End Sub

    Public Sub NewLine()
        WriteControlWord("\line")
    End Sub

    Public Sub NewParagraph()
        WriteControlWord("\par")
    End Sub

    Public Sub WriteStartGroup()
        _corps.Append("{"c)
        _etat = RtfWriterState.StartGroup
    End Sub

    Public Sub WriteEndGroup()
        _corps.Append("}"c)
        _etat = RtfWriterState.EndGroup
    End Sub

    Public Sub Generate()
        _writer.Write("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil " & Echappement(_font.Name) & ";}}")
        _writer.Write("\f0\fs" & CInt(_font.SizeInPoints * 2) & " ")
        _writer.Write(_corps.ToString())
        _writer.Write("}")
        _writer.Flush()
        _etat = RtfWriterState.Closed
    End Sub

    Private Sub WriteControlWord(ByVal word As String)
        _corps.Append(word)
        _etat = RtfWriterState.ControlWord
    End Sub

    ''' <summary>
    ''' \, { and } are escaped; a character past ASCII is written as \'hh, its byte in code page
    ''' 1252.
    ''' </summary>
    Private Function Echappement(ByVal text As String) As String
        Dim sb As New StringBuilder()
        For Each c As Char In text
            If c = "\"c Or c = "{"c Or c = "}"c Then
                sb.Append("\"c).Append(c)
            ElseIf AscW(c) > 127 Then
                For Each octet As Byte In _ansi.GetBytes(c.ToString())
                    sb.Append("\'").Append(octet.ToString("x2"))
                Next
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

End Class
