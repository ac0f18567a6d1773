''' <summary>
''' Lets the user pick constraints by name and writes the picked names into a text box on another
''' form. On load, the designer's checkboxes are gathered into an array, and the first
''' gConstraintCount of them are made visible and labelled with the matching gConstraint names. On
''' OK, gPSFConstraintListForPrintIdx chooses one of nine text boxes on gfrmParIncRun,
''' TextBoxControl fills it from the checked boxes, and the form hides. Both steps rely on the same
''' index matching between checkbox i and gConstraint(i).
''' </summary>
Public Class frmConstraintList

    ''' <summary>
    ''' Dim (50) gives indexes 0 to 50, but Load fills only 0 to 49, so index i must line up with
    ''' gConstraint(i) and gConstraintCount must stay at or below 50.
    ''' </summary>
    Public constraintItem(50) As CheckBox

    Public Sub frmConstraintList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The array lets the loops below reach the designer checkboxes by index instead of by
        ' name.
        constraintItem(0) = cbConstraint000
        constraintItem(1) = cbConstraint001
        constraintItem(2) = cbConstraint002
        constraintItem(3) = cbConstraint003
        constraintItem(4) = cbConstraint004
        constraintItem(5) = cbConstraint005
        constraintItem(6) = cbConstraint006
        constraintItem(7) = cbConstraint007
        constraintItem(8) = cbConstraint008
        constraintItem(9) = cbConstraint009
        constraintItem(10) = cbConstraint010

        constraintItem(11) = cbConstraint011
        constraintItem(12) = cbConstraint012
        constraintItem(13) = cbConstraint013
        constraintItem(14) = cbConstraint014
        constraintItem(15) = cbConstraint015
        constraintItem(16) = cbConstraint016
        constraintItem(17) = cbConstraint017
        constraintItem(18) = cbConstraint018
        constraintItem(19) = cbConstraint019
        constraintItem(20) = cbConstraint020

        constraintItem(21) = cbConstraint021
        constraintItem(22) = cbConstraint022
        constraintItem(23) = cbConstraint023
        constraintItem(24) = cbConstraint024
        constraintItem(25) = cbConstraint025
        constraintItem(26) = cbConstraint026
        constraintItem(27) = cbConstraint027
        constraintItem(28) = cbConstraint028
        constraintItem(29) = cbConstraint029
        constraintItem(30) = cbConstraint030

        constraintItem(31) = cbConstraint031
        constraintItem(32) = cbConstraint032
        constraintItem(33) = cbConstraint033
        constraintItem(34) = cbConstraint034
        constraintItem(35) = cbConstraint035
        constraintItem(36) = cbConstraint036
        constraintItem(37) = cbConstraint037
        constraintItem(38) = cbConstraint038
        constraintItem(39) = cbConstraint039
        constraintItem(40) = cbConstraint040

        constraintItem(41) = cbConstraint041
        constraintItem(42) = cbConstraint042
        constraintItem(43) = cbConstraint043
        constraintItem(44) = cbConstraint044
        constraintItem(45) = cbConstraint045
        constraintItem(46) = cbConstraint046
        constraintItem(47) = cbConstraint047
        constraintItem(48) = cbConstraint048
        constraintItem(49) = cbConstraint049

        Dim i As Integer
        Dim constraintCount As Integer

        constraintCount = gConstraintCount

        ' With a count of zero this loop does not run. It only shows and labels boxes; it does not
        ' hide the others or clear their checks.
        For i = 0 To (constraintCount - 1)
            constraintItem(i).Visible = True
            constraintItem(i).Text = gConstraint(i).name
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Indexes 1 to 3 pick the X, Y, Z max boxes, 4 to 6 the min boxes, and 7 to 9 the DX, DY,
        ' DZ boxes. Any other value writes nothing and the form just hides.
        Select Case gPSFConstraintListForPrintIdx
            Case 1
                With gfrmParIncRun
                    TextBoxControl(.tbXMaxOnConstraint)
                End With
            Case 2
                With gfrmParIncRun
                    TextBoxControl(.tbYMaxOnConstraint)
                End With
            Case 3
                With gfrmParIncRun
                    TextBoxControl(.tbZMaxOnConstraint)
                End With

            Case 4
                With gfrmParIncRun
                    TextBoxControl(.tbXMinOnConstraint)
                End With
            Case 5
                With gfrmParIncRun
                    TextBoxControl(.tbYMinOnConstraint)
                End With
            Case 6
                With gfrmParIncRun
                    TextBoxControl(.tbZMinOnConstraint)
                End With

            Case 7
                With gfrmParIncRun
                    TextBoxControl(.tbDXOnConstraint)
                End With

            Case 8
                With gfrmParIncRun
                    TextBoxControl(.tbDYOnConstraint)
                End With

            Case 9
                With gfrmParIncRun
                    TextBoxControl(.tbDZOnConstraint)
                End With
        End Select


        ' Hide keeps this form instance and its check states for the next time it is shown.
        Me.Hide()


    End Sub

    ''' <summary>
    ''' Rebuilds tb from scratch, so earlier text is lost. If A and C are checked, tb becomes "A,C,"
    ''' with a trailing comma. If nothing is checked, tb is left empty.
    ''' </summary>
    Private Sub TextBoxControl(ByRef tb As TextBox)
        Dim j As Integer
        tb.Clear()
        For j = 0 To gConstraintCount - 1
            If constraintItem(j).Checked Then
                tb.AppendText(gConstraint(j).name + ",")
            End If
        Next
    End Sub



End Class
