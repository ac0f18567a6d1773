' Restores the last saved prebuilt closed-tank setup into the form and reacts to a few of its
' option controls. Open_Prebuilt_Closed_Tank reads a history text file strictly line by line into
' radio buttons, text boxes and a check box, then calls tbNumberRingBaf_TextChanged after closing
' the reader. The load works only while the file's line order exactly matches the sequence of
' reads, because most value lines are located by position alone. The other handlers switch the
' interface label, fill preset closed-tank sizes, compute a z-location on a mouse click, and
' enable the contact-line option from a global flag.
Partial Public Class frmPrebuiltClosedTanks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the form only when the history file exists. Each value line has its expected label
    ''' cut off by length alone, so the label text itself is never checked. A line shorter than its
    ''' label, or a missing line (ReadLine returns Nothing at end of file), raises an exception,
    ''' which the Finally block lets propagate after disposing the reader.
    ''' </summary>
    Sub Open_Prebuilt_Closed_Tank(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tLine As String
        Dim file As System.IO.StreamReader

        'Open Prebuilt_Closed_Tank
        If System.IO.File.Exists(Module1.bwdpath + "communication\history\" + "Prebuilt_Closed_Tank.txt") Then
            file = New System.IO.StreamReader(bwdpath + "communication\history\" + "Prebuilt_Closed_Tank.txt")
            Try
                ' The first line is read and discarded; the second line holds the tank type.
                tLine = file.ReadLine
                tLine = file.ReadLine
                ' Any line that does not sort before "cylinder = 1" in this culture-sensitive
                ' compare selects the cylinder, so text other than the exact literal can still
                ' pick it. A missing line (Nothing) sorts before every string and selects the
                ' sphere.
                If String.Compare(tLine, "cylinder = 1") <> -1 Then
                    rbCentrCyl.Checked = True
                    rbCentrSph.Checked = False
                Else
                    rbCentrCyl.Checked = False
                    rbCentrSph.Checked = True
                End If
                tLine = "Radius = "
                ' Substring(9) drops the nine characters of "Radius = ", so "Radius = 1.5" gives
                ' "1.5".
                tbRadius.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Length = "
                tbLength.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = file.ReadLine
                ' Unlike the tank type, this is an exact match, so only the literal line
                ' selects the ellipse.
                If String.Compare(tLine, "UpShape = 0") = 0 Then
                    rbUpperEllipse.Checked = True
                    rbUpperCone.Checked = False
                Else
                    rbUpperEllipse.Checked = False
                    rbUpperCone.Checked = True
                End If
                tLine = "Semi-M-Axis-Upper = "
                tbSemiMajorUp.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = file.ReadLine
                If String.Compare(tLine, "LowShape = 0") = 0 Then
                    rbLowerEllipse.Checked = True
                    rbLowerCone.Checked = False
                Else
                    rbLowerEllipse.Checked = False
                    rbLowerCone.Checked = True
                End If
                tLine = "Semi-M-Axis-Lower = "
                tbSemiMajorLow.Text = (file.ReadLine).Substring(tLine.Length)

                'Constraint-Breakups
                tLine = file.ReadLine
                ' The header line read just above is discarded, and tLine is reused only for its
                ' prefix length.
                tLine = "Number = "
                tbNumberRingBaf.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = file.ReadLine
                ' Only rbInnerRad is set here; no other button is checked in its place when the
                ' line differs.
                If String.Compare(tLine, "Size = 0") = 0 Then
                    rbInnerRad.Checked = True
                Else
                    rbInnerRad.Checked = False
                End If

                tLine = file.ReadLine
                If String.Compare(tLine, "Location = 0") = 0 Then
                    rbZLoc.Checked = True
                Else
                    rbZLoc.Checked = False
                End If
                ' All 24 ring lines below alternate radius and z-location for rings 1 to 12. Each
                ' is cut at the 12-character length of "Ring-01-r = ", so every one of their
                ' labels must be exactly 12 characters long.
                tLine = "Ring-01-r = "
                tbInnerRad_1.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_1.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_2.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_2.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_3.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_3.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_4.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_4.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_5.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_5.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_6.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_6.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_7.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_7.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_8.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_8.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_9.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_9.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_10.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_10.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_11.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_11.Text = (file.ReadLine).Substring(tLine.Length)
                tbInnerRad_12.Text = (file.ReadLine).Substring(tLine.Length)
                tbMultipZLoc_12.Text = (file.ReadLine).Substring(tLine.Length)

                'CT = Closed Tank
                tLine = file.ReadLine
                ' As in the ring block, the line read just above is a header and is discarded.
                tLine = "CT_radius = "
                tbCTRad.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CT_z_loc = "
                tbCTZLoc.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CT_length = "
                tbCTLen.Text = (file.ReadLine).Substring(tLine.Length)

                ' Another separator line is read and discarded before the fill ratio.
                tLine = file.ReadLine
                tLine = "Fill-Ratio = "
                tbFillRatio.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = "Center-of-Closed-Interface = "
                tbFSCent.Text = (file.ReadLine).Substring(tLine.Length)

                'Initial Weber
                tLine = file.ReadLine
                ' Discards the header line read just above before the Bond value.
                tLine = "Bond = "
                tbBond.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "G-direction = "
                tbGphi.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_x = "
                tbWeberX.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_yz = "
                tbWeberYZ.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_y = "
                tbWeberY.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_zx = "
                tbWeberZX.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_z = "
                tbWeberZ.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "Weber_xy = "
                tbWeberXY.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = "CRXy = "
                tbCRXy.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CRXz = "
                tbCRXz.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CRYx = "
                tbCRYx.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CRYz = "
                tbCRYz.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CRZx = "
                tbCRZx.Text = (file.ReadLine).Substring(tLine.Length)
                tLine = "CRZy = "
                tbCRZy.Text = (file.ReadLine).Substring(tLine.Length)

                tLine = file.ReadLine
                ' Unlike the tank type, this is an exact match; any other text or a missing
                ' line clears the box.
                If String.Compare(tLine, "Constraint-Adjustment = 1") = 0 Then
                    chbConAdjRingBaf.Checked = True
                Else
                    chbConAdjRingBaf.Checked = False
                End If

                'render the initial figure
                file.Close()
                ' The reader is already closed when this handler runs, and it receives this
                ' method's own sender and e.
                tbNumberRingBaf_TextChanged(sender, e)
            Finally
                If Not file Is Nothing Then
                    file.Dispose()
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Either interface radio sets the shared position label to the contact-angle prompt when it
    ''' becomes checked, and back to the closed-interface prompt when it is cleared. So when
    ''' selection moves between these two buttons, the text left showing comes from whichever
    ''' handler runs last.
    ''' </summary>
    Private Sub rbCLInterface_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCLInterface.CheckedChanged
        If rbCLInterface.Checked Then
            labPosition.Text = "Contact angle on the walls"
        End If
        If Not rbCLInterface.Checked Then
            labPosition.Text = "Center of closed interface"
        End If
    End Sub

    Private Sub rbHybridInterface_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHybridInterface.CheckedChanged
        If rbHybridInterface.Checked Then
            labPosition.Text = "Contact angle on the walls"
        End If
        If Not rbHybridInterface.Checked Then
            labPosition.Text = "Center of closed interface"
        End If
    End Sub

    ''' <summary>
    ''' Fills the three closed-tank boxes with fixed preset values. tbCTZLoc is set directly because
    ''' tbCTZLoc_TextChanged runs only on a mouse click.
    ''' </summary>
    Private Sub btnMA07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMA07.Click
        tbCTRad.Text = "0.333"
        tbCTLen.Text = "1.052"
        tbCTZLoc.Text = "-0.9"
    End Sub

    ''' <summary>
    ''' Despite its name, this handles MouseClick: clicking the z-location box replaces its text
    ''' with a value derived from the tank radius, closed-tank radius and offset. All three are
    ''' parsed by CDbl in the current culture, so an empty or non-numeric box throws.
    ''' </summary>
    Private Sub tbCTZLoc_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbCTZLoc.MouseClick
        Dim S1 As String
        Dim d, d0 As Double

        ' d0 = R^2 - (r + offset)^2. When it is zero or negative, the closed tank plus offset does
        ' not fit inside the tank radius, and only the message is shown.
        d0 = CDbl(tbRadius.Text) ^ 2 - (CDbl(tbCTRad.Text) + CDbl(tbCTOffset.Text)) ^ 2
        If d0 > 0 Then
            ' The depth is scaled to hundredths and made negative. The string steps below truncate
            ' it toward zero and re-insert a point two digits from the end. For example, R=1,
            ' r=0.333 and offset=0 give d0=0.889111 and d≈-94.29, so S1 becomes "-94", is padded
            ' to "-094", and the result is "-0.94".
            d = -100 * Math.Sqrt(d0)
            S1 = (d).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If S1.LastIndexOf(".") > 0 Then
                S1 = S1.Substring(0, S1.LastIndexOf("."))
                S1 = "-" & S1.TrimStart("-"c).PadLeft(3, "0"c)
                tbCTZLoc.Text = S1.Insert(S1.Length - 2, ".")
            Else
                ' Whole-number results take this branch, so d=-100 gives "-100" and then "-1.00".
                S1 = "-" & S1.TrimStart("-"c).PadLeft(3, "0"c)
                tbCTZLoc.Text = S1.Insert(S1.Length - 2, ".")
            End If
        Else
            MsgBox("The value of offset is beyond the geometric possibility!")
        End If

    End Sub

    Private Sub tabPageFreeSurf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPageFreeSurf.Click
        ' rbCLInterface is enabled from the global gIniSurfCL each time the page itself is
        ' clicked.
        If gIniSurfCL Then
            rbCLInterface.Enabled = True
        Else
            rbCLInterface.Enabled = False
        End If
    End Sub
End Class
