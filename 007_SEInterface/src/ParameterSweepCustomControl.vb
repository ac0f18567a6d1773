' Turns the text typed into the Value box into a sweep specification that other code reads from
' the public fields. Each edit strips disallowed characters and collapses whitespace. The text is
' then classified as a semicolon-separated list, three space-separated numbers (an iteration) or
' one number (a constant), and each entry is parsed into Values. The resulting ValueType, together
' with DisableUIFCheckbox, decides whether the UIF checkbox may be enabled.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class ParameterSweepCustomControl
    Public StringValues() As String
    Public Values() As Double
    Public ValueType As ValueTypes = ValueTypes.Invalid
    Public DisableUIFCheckbox As Boolean
    Private firsttime As Boolean = True
    Private Sub Value_TextChanged(sender As Object, e As EventArgs) Handles Value.TextChanged
        ' Setting Value.Text below raises TextChanged again, so this static flag makes the nested
        ' call return at once.
        Static Busy As Boolean = False
        If Busy Then Exit Sub
        Busy = True
        ' Allowed characters are the minus sign, e or E for exponents, digits, dot, comma,
        ' semicolon and space.
        Dim rgx1 As New Regex("[^-eE0-9.,; ]")
        If rgx1.IsMatch(Value.Text) Then
            ' Places the caret one left of where it was, matching the usual case of a single
            ' rejected character typed just before it, and clamps at 0.
            Dim pos As Integer = Value.SelectionStart - 1
            Value.Text = rgx1.Replace(Value.Text, "")
            If pos < 0 Then pos = 0
            Value.SelectionStart = pos
        End If
        Dim p1 As String = "\s+"
        Dim p2 As String = " "
        Dim rgx2 As New Regex(p1)
        ' Collapsing whitespace runs lets "1   5  2" split into exactly three tokens.
        Dim atmp As String = rgx2.Replace(Value.Text.Trim, p2)
        If atmp.Contains(";") Then
            ' A trailing semicolon yields an empty entry, which fails to parse and marks the input
            ' Invalid.
            StringValues = atmp.Split(";")
            ValueType = ValueTypes.List
        Else
            StringValues = atmp.Split(" ")
            If StringValues.Length = 3 Then
                ValueType = ValueTypes.Iteration
            ElseIf StringValues.Length = 1 Then
                ValueType = ValueTypes.Constant
            Else
                ValueType = ValueTypes.Invalid
            End If
        End If
        If Not ValueType = ValueTypes.Invalid Then
            If StringValues.Length > 0 Then
                For i As Integer = 0 To StringValues.Length - 1
                    Try
                        ' A comma becomes a dot, so "1,5" and "1.5" both parse to 1.5 under the
                        ' invariant culture. A parse failure, or an index past Values' last slot,
                        ' lands in the Catch.
                        Values(i) = Double.Parse(StringValues(i).Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture)
                    Catch ex As Exception
                        ValueType = ValueTypes.Invalid
                    End Try
                Next
            Else
                ValueType = ValueTypes.Invalid
            End If
        End If
        If ValueType = ValueTypes.Constant Then
            If Not DisableUIFCheckbox Then
                UIF.Enabled = True
            Else
                UIF.CheckState = CheckState.Unchecked
                UIF.Enabled = False
            End If
        Else
            UIF.CheckState = CheckState.Unchecked
            UIF.Enabled = False
        End If
        Busy = False
    End Sub
    ''' <summary>
    ''' Applies the same enable rule as the text handler, for use after DisableUIFCheckbox or
    ''' ValueType changes outside it.
    ''' </summary>
    Sub UpdateUIF()
        If DisableUIFCheckbox Then
            UIF.CheckState = CheckState.Unchecked
            UIF.Enabled = False
        Else
            If ValueType = ValueTypes.Constant Then
                UIF.Enabled = True
            Else
                UIF.CheckState = CheckState.Unchecked
                UIF.Enabled = False
            End If
        End If
    End Sub
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        firsttime = False
        ' Add any initialization after the InitializeComponent() call.
        UIF.CheckState = CheckState.Unchecked
        UIF.Enabled = False
        DisableUIFCheckbox = False
        ' ReDim with 1000 gives indices 0 through 1000, so there are 1001 slots.
        ReDim Values(1000)
        ReDim StringValues(1000)

    End Sub

End Class
