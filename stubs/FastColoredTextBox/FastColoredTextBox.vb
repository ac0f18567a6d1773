' Stand-in for the FastColoredTextBox editor control (namespace FastColoredTextBoxNS), written from 007's callers.
' A Windows Forms RichTextBox with only the members 007's frmEditor calls: lines end in "\n" so that
' offsets index .Text directly; styles are kept per character and shown by assigning .Rtf once;
' undo and redo keep an own stack (one step per burst of typing or per inserted text); the delayed
' events fire 100 ms after the last change of a burst.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Text.RegularExpressions

Namespace FastColoredTextBoxNS

    Public Class FastColoredTextBox
        Inherits RichTextBox

        ''' <summary>The host's find / replace window; ShowFindDialog shows it with this box in its Tag.</summary>
        Public Shared FindReplaceDialog As Form

        ''' <summary>
        ''' Stored only: this stub draws no bracket highlighting, whereas the library uses these
        ''' characters to highlight matching bracket pairs.
        ''' </summary>
        Public Property LeftBracket As Char
        Public Property RightBracket As Char
        Public Property LeftBracket2 As Char
        Public Property RightBracket2 As Char
        ''' <summary>
        ''' Stored and never read here: no language gets built-in highlighting in this stub, so the
        ''' caller sets every style itself, whereas the library colours its built-in languages on
        ''' its own.
        ''' </summary>
        Public Property Language As Language
        Public Property CommentPrefix As String = "//"

        Public Event TextChangedDelayed As EventHandler(Of TextChangedEventArgs)
        Public Event VisibleRangeChangedDelayed As EventHandler
        Public Event SelectionChangedDelayed As EventHandler

        Private Const TabLength As Integer = 4
        Private ReadOnly ready As Boolean
        Private lineStarts As List(Of Integer)
        ' Style bits per character (bit i = styles(i)); shownStyles is what the last .Rtf showed.
        Private ReadOnly styles As New List(Of Style)
        Private charStyles As Integer() = {}
        Private shownStyles As Integer() = {}
        Private textDirty As Boolean
        Private renderQueued As Boolean
        Private rendering As Boolean
        Private ReadOnly undoStack As New Stack(Of String)
        Private ReadOnly redoStack As New Stack(Of String)
        Private undoBase As String = ""
        Private inBurst As Boolean
        Private historyChange As Boolean
        Private delayBase As String = ""
        Private textPending, selectionPending, visiblePending As Boolean
        Private WithEvents delayTimer As New Timer With {.Interval = 100}
        Private Shared ReadOnly regexCache As New Dictionary(Of String, Regex)

        Public Sub New()
            ShownText = ""
            HideSelection = False
            ready = True
        End Sub

        ''' <summary>.Text as of the last change, the text all places and styles refer to.</summary>
        Friend Property ShownText As String

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                ' A new text is a new document: its history starts here.
                historyChange = True
                MyBase.Text = If(value, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                historyChange = False
                If ready Then
                    undoStack.Clear()
                    redoStack.Clear()
                    Commit()
                End If
            End Set
        End Property

        Public Overrides Property SelectedText As String
            Get
                Return MyBase.SelectedText
            End Get
            Set(value As String)
                ' Each inserted text is one undo step; the caret ends after it.
                If ready Then Commit()
                MyBase.SelectedText = If(value, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                If ready Then Commit()
            End Set
        End Property

        ''' <summary>
        ''' The selected text's true length: Mono's RichTextBox counts each selected line break twice, and
        ''' its setter can drop the selection when the old one ends on the new end's line, so it starts from none,
        ''' and it counts from the anchor, the end of a selection made upwards, so the start is set with it.
        ''' </summary>
        Public Overrides Property SelectionLength As Integer
            Get
                Return MyBase.SelectedText.Length
            End Get
            Set(value As Integer)
                Dim start As Integer = SelectionStart
                MyBase.SelectionLength = 0
                MyBase.SelectionStart = start
                MyBase.SelectionLength = value
            End Set
        End Property

        Public Property Selection As Range
            Get
                Return New Range(Me, PositionToPlace(SelectionStart), PositionToPlace(SelectionStart + SelectionLength), True)
            End Get
            Set(value As Range)
                Dim first As Integer = PlaceToPosition(value.Start)
                Dim last As Integer = PlaceToPosition(value.End)
                MyBase.Select(Math.Min(first, last), Math.Abs(last - first))
            End Set
        End Property

        Public ReadOnly Property LinesCount As Integer
            Get
                Return GetLineStarts().Count
            End Get
        End Property

        Public Function GetLineLength(iLine As Integer) As Integer
            Dim starts As List(Of Integer) = GetLineStarts()
            ' An out-of-range line gives 0 in this stub, unlike the library, which throws
            ' ArgumentOutOfRangeException.
            If iLine < 0 OrElse iLine >= starts.Count Then Return 0
            Return If(iLine + 1 < starts.Count, starts(iLine + 1) - 1, ShownText.Length) - starts(iLine)
        End Function

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Me, PositionToPlace(0), PositionToPlace(ShownText.Length))
            End Get
        End Property

        Public ReadOnly Property VisibleRange As Range
            Get
                Dim first As Integer = GetCharIndexFromPosition(New Point(0, 0))
                Dim last As Integer = GetCharIndexFromPosition(New Point(ClientSize.Width - 1, ClientSize.Height - 1))
                Dim lastLine As Integer = PositionToPlace(last).iLine
                Return New Range(Me, New Place(0, PositionToPlace(first).iLine), New Place(GetLineLength(lastLine), lastLine))
            End Get
        End Property

        Public Sub DoSelectionVisible()
            ScrollToCaret()
        End Sub

#Region "Places and lines"

        Private Function GetLineStarts() As List(Of Integer)
            If lineStarts Is Nothing Then
                lineStarts = New List(Of Integer) From {0}
                Dim i As Integer = ShownText.IndexOf(vbLf)
                While i >= 0
                    lineStarts.Add(i + 1)
                    i = ShownText.IndexOf(vbLf, i + 1)
                End While
            End If
            Return lineStarts
        End Function

        Friend Function LineText(iLine As Integer) As String
            Dim starts As List(Of Integer) = GetLineStarts()
            If iLine < 0 OrElse iLine >= starts.Count Then Return ""
            Return ShownText.Substring(starts(iLine), GetLineLength(iLine))
        End Function

        Friend Function PlaceToPosition(p As Place) As Integer
            Dim starts As List(Of Integer) = GetLineStarts()
            Dim iLine As Integer = Math.Max(0, Math.Min(p.iLine, starts.Count - 1))
            Return starts(iLine) + Math.Max(0, Math.Min(p.iChar, GetLineLength(iLine)))
        End Function

        Friend Function PositionToPlace(position As Integer) As Place
            Dim starts As List(Of Integer) = GetLineStarts()
            position = Math.Max(0, Math.Min(position, ShownText.Length))
            Dim iLine As Integer = starts.BinarySearch(position)
            If iLine < 0 Then iLine = (Not iLine) - 1
            Return New Place(position - starts(iLine), iLine)
        End Function

        Friend Shared Function GetRegex(pattern As String, options As RegexOptions) As Regex
            Dim key As String = CInt(options).ToString() & ":" & pattern
            Dim regex As Regex = Nothing
            If Not regexCache.TryGetValue(key, regex) Then
                regex = New Regex(pattern, options And Not RegexOptions.Compiled)
                regexCache(key) = regex
            End If
            Return regex
        End Function

#End Region

#Region "Changes, undo and the delayed events"

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If ready AndAlso Not rendering Then TextWasChanged()
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Raises the text change over the whole text, as after an edit.</summary>
        Public Overloads Sub OnTextChanged()
            OnTextChanged(EventArgs.Empty)
        End Sub

        Private Sub TextWasChanged()
            Dim newText As String = MyBase.Text
            If newText = ShownText Then Return
            ' The styles of the unchanged head and tail stay with their characters.
            Dim head As Integer = 0, tail As Integer = 0
            CommonEnds(ShownText, newText, head, tail)
            Dim newStyles(newText.Length - 1) As Integer
            Array.Copy(charStyles, 0, newStyles, 0, head)
            Array.Copy(charStyles, ShownText.Length - tail, newStyles, newText.Length - tail, tail)
            charStyles = newStyles
            If Not historyChange AndAlso Not inBurst Then
                undoStack.Push(undoBase)
                redoStack.Clear()
                inBurst = True
            End If
            ShownText = newText
            lineStarts = Nothing
            textDirty = True
            textPending = True
            RestartDelay()
        End Sub

        Private Shared Sub CommonEnds(a As String, b As String, ByRef head As Integer, ByRef tail As Integer)
            Dim shorter As Integer = Math.Min(a.Length, b.Length)
            head = 0
            While head < shorter AndAlso a(head) = b(head)
                head += 1
            End While
            tail = 0
            While tail < shorter - head AndAlso a(a.Length - 1 - tail) = b(b.Length - 1 - tail)
                tail += 1
            End While
        End Sub

        ''' <summary>Ends the running burst of changes: the next change starts a new undo step.</summary>
        Private Sub Commit()
            inBurst = False
            undoBase = ShownText
        End Sub

        Public Shadows Sub Undo()
            Commit()
            If undoStack.Count = 0 Then Return
            redoStack.Push(ShownText)
            ApplyHistory(undoStack.Pop())
        End Sub

        Public Shadows Sub Redo()
            Commit()
            If redoStack.Count = 0 Then Return
            undoStack.Push(ShownText)
            ApplyHistory(redoStack.Pop())
        End Sub

        Private Sub ApplyHistory(text As String)
            Dim head As Integer = 0, tail As Integer = 0
            CommonEnds(ShownText, text, head, tail)
            historyChange = True
            MyBase.Text = text
            historyChange = False
            Commit()
            MyBase.Select(text.Length - tail, 0)
            ScrollToCaret()
        End Sub

        Public Shadows Sub Paste()
            If Clipboard.ContainsText() Then SelectedText = Clipboard.GetText()
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            ' The box's own undo and paste keys go through this box's history.
            Select Case keyData
                Case Keys.Control Or Keys.Z
                    Undo()
                    Return True
                Case Keys.Control Or Keys.Y
                    Redo()
                    Return True
                Case Keys.Control Or Keys.V, Keys.Shift Or Keys.Insert
                    Paste()
                    Return True
                Case Keys.Control Or Keys.Shift Or Keys.C
                    CommentSelected()
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            If ready AndAlso Not rendering Then
                selectionPending = True
                RestartDelay()
            End If
            MyBase.OnSelectionChanged(e)
        End Sub

        Protected Overrides Sub OnVScroll(e As EventArgs)
            If ready AndAlso Not rendering Then
                visiblePending = True
                RestartDelay()
            End If
            MyBase.OnVScroll(e)
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            If ready Then
                visiblePending = True
                RestartDelay()
            End If
            MyBase.OnVisibleChanged(e)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            If ready Then
                visiblePending = True
                RestartDelay()
            End If
            MyBase.OnResize(e)
        End Sub

        Private Sub RestartDelay()
            delayTimer.Stop()
            delayTimer.Start()
        End Sub

        Private Sub delayTimer_Tick(sender As Object, e As EventArgs) Handles delayTimer.Tick
            delayTimer.Stop()
            Commit()
            If textPending Then
                textPending = False
                Dim head As Integer = 0, tail As Integer = 0
                CommonEnds(delayBase, ShownText, head, tail)
                delayBase = ShownText
                RaiseEvent TextChangedDelayed(Me, New TextChangedEventArgs(New Range(Me, PositionToPlace(head), PositionToPlace(Math.Max(head, ShownText.Length - tail)))))
            End If
            If selectionPending Then
                selectionPending = False
                RaiseEvent SelectionChangedDelayed(Me, EventArgs.Empty)
            End If
            If visiblePending Then
                visiblePending = False
                RaiseEvent VisibleRangeChangedDelayed(Me, EventArgs.Empty)
            End If
        End Sub

#End Region

#Region "Styles"

        '''<summary>The style's bit; styles count in the order first set (max 32), the first has priority.</summary>
        Friend Function StyleBit(style As Style) As Integer
            If Not styles.Contains(style) AndAlso styles.Count < 32 Then styles.Add(style)
            Return If(styles.Contains(style), 1 << styles.IndexOf(style), 0)
        End Function

        Friend Sub AddStyle(first As Integer, last As Integer, style As Style)
            Dim bit As Integer = StyleBit(style)
            For i As Integer = first To Math.Min(last, charStyles.Length) - 1
                charStyles(i) = charStyles(i) Or bit
            Next
            QueueRender()
        End Sub

        Friend Sub RemoveStyles(first As Integer, last As Integer, removed As Style())
            Dim mask As Integer = 0
            For Each style As Style In removed
                If styles.Contains(style) Then mask = mask Or (1 << styles.IndexOf(style))
            Next
            For i As Integer = first To Math.Min(last, charStyles.Length) - 1
                charStyles(i) = charStyles(i) And Not mask
            Next
            QueueRender()
        End Sub

        ''' <summary>Under Language.Custom the caller sets the styles; this shows the ones set so far.</summary>
        Public Sub OnSyntaxHighlight(args As TextChangedEventArgs)
            ' Only shows the styles already set; unlike the library, it applies no highlighting
            ' for the Language property.
            Render()
        End Sub

        Private Sub QueueRender()
            If renderQueued OrElse Not IsHandleCreated Then Return
            renderQueued = True
            BeginInvoke(New MethodInvoker(AddressOf Render))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            textDirty = True
            QueueRender()
        End Sub

        ''' <summary>
        ''' Shows the styles by assigning .Rtf once (colouring piece by piece is slow under Mono). A
        ''' character shows the first-registered text style it has, and the first marker style.
        ''' </summary>
        Private Sub Render()
            renderQueued = False
            If Not textDirty AndAlso charStyles.SequenceEqual(shownStyles) Then Return
            Dim colours As New List(Of Color)
            Dim rtf As New StringBuilder()
            Dim current As String = Nothing
            ' Few style combinations occur: each gets its format once (colours keep first-use order).
            Dim formats As New Dictionary(Of Integer, String)
            For i As Integer = 0 To ShownText.Length - 1
                Dim format As String = Nothing
                If Not formats.TryGetValue(charStyles(i), format) Then
                    format = StyleFormat(charStyles(i), colours)
                    formats.Add(charStyles(i), format)
                End If
                If format <> current Then
                    rtf.Append(format).Append(" "c)
                    current = format
                End If
                Dim c As Char = ShownText(i)
                Select Case c
                    Case "\"c, "{"c, "}"c
                        rtf.Append("\"c).Append(c)
                    Case ChrW(10)
                        rtf.Append("\par ")
                    Case ChrW(9)
                        rtf.Append("\tab ")
                    Case Else
                        If AscW(c) > 127 OrElse AscW(c) < 32 Then
                            rtf.Append("\u").Append(CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0))).Append("?"c)
                        Else
                            rtf.Append(c)
                        End If
                End Select
            Next
            Dim head As New StringBuilder("{\rtf1\ansi\uc1\deff0{\fonttbl{\f0\fmodern " & Font.Name & ";}}{\colortbl ;")
            For Each colour As Color In colours
                head.Append("\red" & colour.R & "\green" & colour.G & "\blue" & colour.B & ";")
            Next
            head.Append("}\f0\fs" & CInt(Font.SizeInPoints * 2) & " ")
            Dim selStart As Integer = SelectionStart
            Dim selLength As Integer = SelectionLength
            rendering = True
            Try
                MyBase.Rtf = head.ToString() & rtf.ToString() & "}"
                If MyBase.Text <> ShownText Then MyBase.Text = ShownText
                MyBase.Select(selStart, selLength)
            Finally
                rendering = False
            End Try
            shownStyles = CType(charStyles.Clone(), Integer())
            textDirty = False
        End Sub

        ''' <summary>RTF format of a character with these style bits: its first text style and first marker style.</summary>
        Private Function StyleFormat(mask As Integer, colours As List(Of Color)) As String
            Dim fore As TextStyle = Nothing
            Dim marker As MarkerStyle = Nothing
            For bit As Integer = 0 To styles.Count - 1
                If (mask And (1 << bit)) <> 0 Then
                    If fore Is Nothing Then fore = TryCast(styles(bit), TextStyle)
                    If marker Is Nothing Then marker = TryCast(styles(bit), MarkerStyle)
                End If
            Next
            If fore Is Nothing AndAlso marker Is Nothing Then Return "\cf0\highlight0\b0\i0"
            Dim foreBrush As Brush = If(fore IsNot Nothing, fore.ForeBrush, Nothing)
            Dim backBrush As Brush = If(marker IsNot Nothing, marker.BackgroundBrush, If(fore IsNot Nothing, fore.BackgroundBrush, Nothing))
            Dim fs As FontStyle = If(fore IsNot Nothing, fore.FontStyle, FontStyle.Regular)
            Return "\cf" & ColourIndex(colours, foreBrush) & "\highlight" & ColourIndex(colours, backBrush) &
                If((fs And FontStyle.Bold) <> 0, "\b", "\b0") & If((fs And FontStyle.Italic) <> 0, "\i", "\i0")
        End Function

        ''' <summary>Index in the RTF colour table (0 = the box's own colour); a see-through colour is laid on the box's back colour.</summary>
        Private Function ColourIndex(colours As List(Of Color), brush As Brush) As Integer
            Dim solid As SolidBrush = TryCast(brush, SolidBrush)
            If solid Is Nothing Then Return 0
            Dim c As Color = solid.Color
            Dim a As Integer = c.A
            Dim back As Color = BackColor
            c = Color.FromArgb((c.R * a + back.R * (255 - a)) \ 255, (c.G * a + back.G * (255 - a)) \ 255, (c.B * a + back.B * (255 - a)) \ 255)
            Dim index As Integer = colours.IndexOf(c)
            If index < 0 Then
                colours.Add(c)
                index = colours.Count - 1
            End If
            Return index + 1
        End Function

#End Region

#Region "Indent, find and print"

        ''' <summary>Puts TabLength spaces before each line of the selection (the caret's line if none).</summary>
        Public Sub IncreaseIndent()
            ChangeSelectedLines(Function(line) New String(" "c, TabLength) & line)
        End Sub

        ''' <summary>Takes up to TabLength leading spaces, or one leading tab, off each line of the selection.</summary>
        Public Sub DecreaseIndent()
            ChangeSelectedLines(Function(line)
                                    If line.StartsWith(vbTab) Then Return line.Substring(1)
                                    Dim n As Integer = 0
                                    While n < TabLength AndAlso n < line.Length AndAlso line(n) = " "c
                                        n += 1
                                    End While
                                    Return line.Substring(n)
                                End Function)
        End Sub

        '''<summary>Takes CommentPrefix off the selected lines when all of them have it, else puts it before each.</summary>
        Public Sub CommentSelected()
            Dim first As Place, last As Place
            SelectedLines(first, last)
            Dim commented As Boolean = True
            For iLine As Integer = first.iLine To last.iLine
                If Not LineText(iLine).TrimStart().StartsWith(CommentPrefix) Then commented = False
            Next
            If commented Then
                ChangeSelectedLines(Function(line) line.Remove(line.IndexOf(CommentPrefix), CommentPrefix.Length))
            Else
                ChangeSelectedLines(Function(line) CommentPrefix & line)
            End If
        End Sub

        '''<summary>The lines the selection covers; a selection ending at a line's start leaves that line out.</summary>
        Private Sub SelectedLines(ByRef first As Place, ByRef last As Place)
            first = PositionToPlace(SelectionStart)
            last = PositionToPlace(SelectionStart + SelectionLength)
            If SelectionLength > 0 AndAlso last.iChar = 0 AndAlso last.iLine > first.iLine Then last = New Place(0, last.iLine - 1)
        End Sub

        Private Sub ChangeSelectedLines(change As Func(Of String, String))
            Dim first As Place, last As Place
            SelectedLines(first, last)
            Dim lines As New List(Of String)
            For iLine As Integer = first.iLine To last.iLine
                lines.Add(change(LineText(iLine)))
            Next
            Dim blockStart As Integer = PlaceToPosition(New Place(0, first.iLine))
            MyBase.Select(blockStart, PlaceToPosition(New Place(GetLineLength(last.iLine), last.iLine)) - blockStart)
            Dim newText As String = String.Join(vbLf, lines)
            SelectedText = newText
            MyBase.Select(blockStart, newText.Length)
        End Sub

        Public Sub ShowFindDialog()
            FindReplaceDialog.Tag = Me
            FindReplaceDialog.Show()
            FindReplaceDialog.Activate()
        End Sub

        Public Sub ShowReplaceDialog()
            ' Shows the same find window as ShowFindDialog, whereas the library opens a separate
            ' replace form.
            ShowFindDialog()
        End Sub

        ''' <summary>Prints the text after the print dialog, with the settings' header and footer on each page.</summary>
        Public Sub Print(settings As PrintDialogSettings)
            ' Printed in black with no styles, whereas the library prints the text with its
            ' colours.
            Dim lines As String() = ShownText.Split(ChrW(10))
            Dim nextLine As Integer = 0
            Dim page As Integer = 0
            Using doc As New PrintDocument()
                doc.DocumentName = settings.Title
                AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                              page += 1
                                              Dim area As Rectangle = e.MarginBounds
                                              Dim lineHeight As Single = Font.GetHeight(e.Graphics)
                                              PrintHeaderLine(e.Graphics, settings.Header, settings.Title, page, area, area.Top - 2 * lineHeight)
                                              PrintHeaderLine(e.Graphics, settings.Footer, settings.Title, page, area, area.Bottom + lineHeight)
                                              Dim y As Single = area.Top
                                              While nextLine < lines.Length AndAlso y + lineHeight <= area.Bottom
                                                  e.Graphics.DrawString(lines(nextLine).Replace(vbTab, New String(" "c, TabLength)), Font, Brushes.Black, area.Left, y)
                                                  y += lineHeight
                                                  nextLine += 1
                                              End While
                                              e.HasMorePages = nextLine < lines.Length
                                          End Sub
                Using dialog As New PrintDialog()
                    dialog.Document = doc
                    If dialog.ShowDialog() = DialogResult.OK Then doc.Print()
                End Using
            End Using
        End Sub

        ''' <summary>Header / footer codes: &amp;w the title, &amp;p the page number, &amp;b splits left, centre and right parts.</summary>
        Private Sub PrintHeaderLine(g As Graphics, code As String, title As String, page As Integer, area As Rectangle, y As Single)
            If String.IsNullOrEmpty(code) Then Return
            Dim parts As String() = code.Replace("&w", title).Replace("&p", page.ToString()).Split(New String() {"&b"}, StringSplitOptions.None)
            Dim aligns As StringAlignment() = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            For i As Integer = 0 To Math.Min(parts.Length, 3) - 1
                Using format As New StringFormat() With {.Alignment = aligns(i)}
                    g.DrawString(parts(i), Font, Brushes.Black, New RectangleF(area.Left, y, area.Width, Font.GetHeight(g)), format)
                End Using
            Next
        End Sub

#End Region

    End Class

    Public Class PrintDialogSettings
        Public Property Title As String = ""
        Public Property Header As String = ""
        Public Property Footer As String = ""
    End Class

End Namespace
