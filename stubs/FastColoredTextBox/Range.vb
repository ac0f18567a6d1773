' Stand-in for the FastColoredTextBox editor control (namespace FastColoredTextBoxNS), written from 007's callers:
' the places, ranges, styles and event arguments frmEditor uses. A range works on the text of its
' FastColoredTextBox, whose lines end in "\n"; styles are kept per character and shown by the box.
Imports System.Text.RegularExpressions

Namespace FastColoredTextBoxNS

    Public Enum Language
        Custom
    End Enum

    ''' <summary>A position in the text: 0-based column iChar on 0-based line iLine.</summary>
    Public Structure Place
        Public iChar As Integer
        Public iLine As Integer

        Public Shared ReadOnly Empty As New Place(0, 0)

        Public Sub New(iChar As Integer, iLine As Integer)
            Me.iChar = iChar
            Me.iLine = iLine
        End Sub

        Public Shared Operator >(p1 As Place, p2 As Place) As Boolean
            Return p1.iLine > p2.iLine OrElse (p1.iLine = p2.iLine AndAlso p1.iChar > p2.iChar)
        End Operator

        Public Shared Operator <(p1 As Place, p2 As Place) As Boolean
            Return p2 > p1
        End Operator

        Public Shared Operator >=(p1 As Place, p2 As Place) As Boolean
            Return Not p2 > p1
        End Operator

        Public Shared Operator <=(p1 As Place, p2 As Place) As Boolean
            Return Not p1 > p2
        End Operator
    End Structure

    Public MustInherit Class Style
    End Class

    ''' <summary>Text colour (fore), background and font style of the characters it is set on.</summary>
    Public Class TextStyle
        Inherits Style

        Public ForeBrush As Brush
        Public BackgroundBrush As Brush
        Public FontStyle As FontStyle

        Public Sub New(foreBrush As Brush, backgroundBrush As Brush, fontStyle As FontStyle)
            Me.ForeBrush = foreBrush
            Me.BackgroundBrush = backgroundBrush
            Me.FontStyle = fontStyle
        End Sub
    End Class

    ''' <summary>Background mark only; the text keeps its colour.</summary>
    Public Class MarkerStyle
        Inherits Style

        Public BackgroundBrush As Brush

        Public Sub New(backgroundBrush As Brush)
            Me.BackgroundBrush = backgroundBrush
        End Sub
    End Class

    Public Class TextChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property ChangedRange As Range

        Public Sub New(changedRange As Range)
            Me.ChangedRange = changedRange
        End Sub
    End Class

    ''' <summary>
    ''' A stretch of text from Start to End. Setting Start moves both ends there (End then extends
    ''' from it); on the box's Selection this moves the caret.
    ''' </summary>
    Public Class Range
        Private ReadOnly tb As FastColoredTextBox
        Private startPlace As Place
        Private endPlace As Place
        Private ReadOnly isSelection As Boolean

        Public Sub New(tb As FastColoredTextBox, start As Place, [end] As Place)
            Me.New(tb, start, [end], False)
        End Sub

        Public Sub New(tb As FastColoredTextBox, iStartChar As Integer, iStartLine As Integer, iEndChar As Integer, iEndLine As Integer)
            Me.New(tb, New Place(iStartChar, iStartLine), New Place(iEndChar, iEndLine), False)
        End Sub

        Friend Sub New(tb As FastColoredTextBox, start As Place, [end] As Place, isSelection As Boolean)
            Me.tb = tb
            startPlace = start
            endPlace = [end]
            Me.isSelection = isSelection
        End Sub

        Public Property Start As Place
            Get
                Return startPlace
            End Get
            Set(value As Place)
                startPlace = value
                endPlace = value
                If isSelection Then tb.Selection = Me
            End Set
        End Property

        Public Property [End] As Place
            Get
                Return endPlace
            End Get
            Set(value As Place)
                endPlace = value
                If isSelection Then tb.Selection = Me
            End Set
        End Property

        ''' <summary>Offset in the box's Text of the first character of the range.</summary>
        Friend ReadOnly Property FromPosition As Integer
            Get
                Return Math.Min(tb.PlaceToPosition(startPlace), tb.PlaceToPosition(endPlace))
            End Get
        End Property

        Friend ReadOnly Property ToPosition As Integer
            Get
                Return Math.Max(tb.PlaceToPosition(startPlace), tb.PlaceToPosition(endPlace))
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return tb.ShownText.Substring(FromPosition, ToPosition - FromPosition)
            End Get
        End Property

        Public Function Clone() As Range
            Return New Range(tb, startPlace, endPlace)
        End Function

        Public Sub Normalize()
            If startPlace > endPlace Then
                Dim p As Place = startPlace
                startPlace = endPlace
                endPlace = p
            End If
        End Sub

        ''' <summary>The run of characters around Start, on its line, that each match the pattern.</summary>
        Public Function GetFragment(allowedSymbolsPattern As String) As Range
            Dim regex As Regex = FastColoredTextBox.GetRegex(allowedSymbolsPattern, RegexOptions.None)
            Dim line As String = tb.LineText(startPlace.iLine)
            Dim first As Integer = Math.Min(startPlace.iChar, line.Length)
            Dim last As Integer = first
            While first > 0 AndAlso regex.IsMatch(line(first - 1).ToString())
                first -= 1
            End While
            While last < line.Length AndAlso regex.IsMatch(line(last).ToString())
                last += 1
            End While
            Return New Range(tb, first, startPlace.iLine, last, startPlace.iLine)
        End Function

        Public Function GetRanges(pattern As String) As IEnumerable(Of Range)
            Return GetRanges(pattern, RegexOptions.None)
        End Function

        Private Function GetRanges(pattern As String, options As RegexOptions) As List(Of Range)
            Dim found As New List(Of Range)
            Dim from As Integer = FromPosition
            For Each m As Match In FastColoredTextBox.GetRegex(pattern, options).Matches(Text)
                found.Add(New Range(tb, tb.PositionToPlace(from + m.Index), tb.PositionToPlace(from + m.Index + m.Length)))
            Next
            Return found
        End Function

        ''' <summary>Matches of the pattern line by line (so ^ and $ are the line's ends), in document order.</summary>
        Public Function GetRangesByLines(pattern As String, options As RegexOptions) As IEnumerable(Of Range)
            Dim found As New List(Of Range)
            Dim regex As Regex = FastColoredTextBox.GetRegex(pattern, options)
            Dim first As Place = tb.PositionToPlace(FromPosition)
            Dim last As Place = tb.PositionToPlace(ToPosition)
            For iLine As Integer = first.iLine To last.iLine
                For Each m As Match In regex.Matches(tb.LineText(iLine))
                    Dim mStart As New Place(m.Index, iLine)
                    Dim mEnd As New Place(m.Index + m.Length, iLine)
                    If mStart >= first AndAlso mEnd <= last Then found.Add(New Range(tb, mStart, mEnd))
                Next
            Next
            Return found
        End Function

        Public Sub SetStyle(style As Style)
            tb.AddStyle(FromPosition, ToPosition, style)
        End Sub

        Public Sub SetStyle(style As Style, pattern As String)
            SetStyle(style, pattern, RegexOptions.None)
        End Sub

        Public Sub SetStyle(style As Style, pattern As String, options As RegexOptions)
            tb.StyleBit(style)
            For Each r As Range In GetRanges(pattern, options)
                r.SetStyle(style)
            Next
        End Sub

        Public Sub ClearStyle(ParamArray styles() As Style)
            tb.RemoveStyles(FromPosition, ToPosition, styles)
        End Sub

        ' Folding is drawn by the original control only; this stand-in shows no folding marks.
        Public Sub SetFoldingMarkers(startFoldingPattern As String, finishFoldingPattern As String)
        End Sub

        Public Sub SetFoldingMarkers(startFoldingPattern As String, finishFoldingPattern As String, options As RegexOptions)
        End Sub

        Public Sub ClearFoldingMarkers()
        End Sub
    End Class

End Namespace
