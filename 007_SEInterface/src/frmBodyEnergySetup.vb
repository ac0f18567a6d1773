' Lets the user set body forces on a liquid: gravity as one level with two angles or as three
' components, plus optional rotation rates about three axes. It turns density, surface tension and
' a length into Bond and Weber numbers. Chained combo-box handlers fill density and surface
' tension from built-in tables for a chosen liquid, temperature and pressure, and edits or the
' Compute button run reCalcBoWe to refresh the result boxes. btnAdd passes the box texts as
' assignments to SendCommand, reads scripts, calls GravitationEnergy and RotationEnergy, and then
' Save_bondWeber writes every box to a settings file in a fixed line order. Open_bondWeber reads
' that order back whenever the form loads or changes visibility, with bodyEnergyInternalFlag
' raised so no recalculation runs while boxes are being filled.
Imports System.IO

Public Class frmBodyEnergySetup

    ''' <summary>
    ''' Public switch read by the three radio-button handlers: while it is True they update labels
    ''' and gGeomDimensional but skip reCalcBoWe. It starts True, so those handlers recalculate only
    ''' after it has been set False.
    ''' </summary>
    Public IgnoreEvents As Boolean = True

    ''' <summary>
    ''' Working values for reCalcBoWe: the parsed inputs and the Bond and Weber results it writes
    ''' back out. Double.TryParse stores 0 in its target when parsing fails, so after an early
    ''' return some of these hold 0 rather than their earlier value. Every input a formula uses is
    ''' parsed again in the same run before it is used.
    ''' </summary>
    Dim rho As Double = 0.0#
    Dim sigma As Double = 0.0#
    Dim length As Double = 0.0#
    Dim gLevel As Double = 0.0#
    Dim AzimuthAngle As Double = 0.0#
    Dim PolarAngle As Double = 0.0#
    Dim gLevelX As Double = 0.0#
    Dim gLevelY As Double = 0.0#
    Dim gLevelZ As Double = 0.0#
    Dim Bond As Double = 0.0#
    Dim BondX As Double = 0.0#
    Dim BondY As Double = 0.0#
    Dim BondZ As Double = 0.0#
    Dim OmegaX As Double = 0.0#
    Dim OmegaY As Double = 0.0#
    Dim OmegaZ As Double = 0.0#
    Dim WeberX As Double = 0.0#
    Dim WeberY As Double = 0.0#
    Dim WeberZ As Double = 0.0#
    Dim WeberXY As Double = 0.0#
    Dim WeberYZ As Double = 0.0#
    Dim WeberZX As Double = 0.0#

    Dim unitBondComp As Double = 0.0#
    Dim unitBondEngComp As Double = 0.0#
    Dim unitWeberX As Double = 0.0#
    Dim unitWeberY As Double = 0.0#
    Dim unitWeberZ As Double = 0.0#
    Dim unitWeberXY As Double = 0.0#
    Dim unitWeberYZ As Double = 0.0#
    Dim unitWeberZX As Double = 0.0#
    ''' <summary>
    ''' True while the load handler fills the boxes from the settings file. reCalcBoWe returns at
    ''' once while it is set, so TextChanged and SelectedIndexChanged events raised by that filling
    ''' do not replace the loaded Bond and Weber texts with recomputed ones.
    ''' </summary>
    Dim bodyEnergyInternalFlag As Boolean = False

    ''' <summary>
    ''' Handles both Load and VisibleChanged, so it runs when the form loads and again each time it
    ''' is shown or hidden, including the Hide at the end of btnAdd and of Cancel. Each run re-reads
    ''' the settings file, so any edits not saved by btnAdd are replaced by the saved values on the
    ''' next visibility change.
    ''' </summary>
    Private Sub frmProperties_Shown(sender As Object, e As EventArgs) Handles MyBase.Load, MyBase.VisibleChanged

        Dim oldV As String = ""
        Dim newV As String = ""

        ' Raised before loading and cleared only after the last step. Without it, the
        ' gravity-component TextChanged handlers and the pressure handler would recompute results
        ' from half-loaded boxes.
        bodyEnergyInternalFlag = True

        ' Loading may check rbDimensional or rbNonDimensional and sets gGeomDimensional, which the
        ' label block below reads.
        Open_bondWeber()

        ' dimensional vs. non-dimensional
        If gGeomDimensional = True Then
            ' Repeats the label setup from gGeomDimensional because checking a radio button that
            ' is already checked raises no CheckedChanged, so the radio handlers alone would not
            ' refresh the labels on each load. In dimensional mode the length box is hidden and
            ' the labels name unit numbers with their unit captions shown.
            labLength.Visible = False : tbLength.Visible = False : labLengthUnit.Visible = False

            labBond.Text = "Unit Bond number"
            labBondUnit.Visible = True
            labWeber.Text = "Unit Weber number"
            labWeberUnit1.Visible = True
            labWeberUnit2.Visible = True
            labWeberUnit3.Visible = True
        Else
            labLength.Visible = True : tbLength.Visible = True : labLengthUnit.Visible = True

            labBond.Text = "Bond number"
            labBondUnit.Visible = False
            labWeber.Text = "Weber number"
            labWeberUnit1.Visible = False
            labWeberUnit2.Visible = False
            labWeberUnit3.Visible = False
        End If

        ' Called directly for the same reason: when loading sets cbRotationKE.Checked to the value
        ' it already has, no event fires, and the rotation boxes would keep whatever enabled state
        ' they had before.
        cbRotationKE_CheckedChanged(sender, e)
        ' Cleared last, so later edits by the user trigger recalculation again.
        bodyEnergyInternalFlag = False

    End Sub
    ''' <summary>
    ''' Enables or disables all rotation inputs together: three rates, six Weber boxes and six
    ''' rotation-centre coordinates. It relabels the check box with the action a click would take.
    ''' Disabled boxes keep their text; btnAdd skips them because it tests cbRotationKE.Checked, not
    ''' the boxes' state.
    ''' </summary>
    Private Sub cbRotationKE_CheckedChanged(sender As Object, e As EventArgs) Handles cbRotationKE.CheckedChanged
        If (cbRotationKE.Checked = True) Then
            cbRotationKE.Text = "Deactivate"
            tbOmegaX.Enabled = True
            tbOmegaY.Enabled = True
            tbOmegaZ.Enabled = True
            tbWeberX.Enabled = True
            tbWeberXY.Enabled = True
            tbWeberY.Enabled = True
            tbWeberYZ.Enabled = True
            tbWeberZ.Enabled = True
            tbWeberZX.Enabled = True
            tbCRYx.Enabled = True
            tbCRZx.Enabled = True
            tbCRXy.Enabled = True
            tbCRZy.Enabled = True
            tbCRXz.Enabled = True
            tbCRYz.Enabled = True
        Else
            cbRotationKE.Text = "Activate"
            tbOmegaX.Enabled = False
            tbOmegaY.Enabled = False
            tbOmegaZ.Enabled = False
            tbWeberX.Enabled = False
            tbWeberXY.Enabled = False
            tbWeberY.Enabled = False
            tbWeberYZ.Enabled = False
            tbWeberZ.Enabled = False
            tbWeberZX.Enabled = False
            tbCRYx.Enabled = False
            tbCRZx.Enabled = False
            tbCRXy.Enabled = False
            tbCRZy.Enabled = False
            tbCRXz.Enabled = False
            tbCRYz.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hides without sending or saving anything. Hiding raises VisibleChanged, so the load handler
    ''' reloads the boxes from the last saved settings and the unsaved edits are dropped.
    ''' </summary>
    Private Sub btnPropertyCancel_Click(sender As Object, e As EventArgs) Handles btnPropertyCancel.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Parses the physical inputs and rewrites the Bond and Weber boxes. It returns at once while
    ''' the form is being loaded, and at the first box whose text fails to parse, leaving every
    ''' result box as it was. Weber numbers are recomputed in each branch whether or not rotation is
    ''' enabled. Results use exponent format with six decimals, so 300000 is written as
    ''' 3.000000E+005.
    ''' </summary>
    Private Sub reCalcBoWe()
        If bodyEnergyInternalFlag Then
            Return
        End If
        ' Density, surface tension and length must all parse. An empty box fails TryParse, so one
        ' blank among these three stops the whole recalculation.
        If Not Double.TryParse(tbDensity.Text, rho) Then
            Return
        End If
        If Not Double.TryParse(tbSurfaceTension.Text, sigma) Then
            Return
        End If
        ' Length is parsed in dimensional mode too, where its box is hidden and the formulas do
        ' not use it. It still has to hold a number for anything to be computed.
        If Not Double.TryParse(tbLength.Text, length) Then
            Return
        End If
        ' A checked rbGVector1 means gravity is given as a single level, producing one Bond
        ' number. Otherwise three components produce three Bond numbers.
        If rbGVector1.Checked Then
            If Not Double.TryParse(tbGravity.Text, gLevel) Then
                Return
            End If
        Else
            ' TextLength is an Integer used as a condition, and any non-zero length counts as
            ' True. An empty component box therefore means 0, while text that is not a number
            ' stops the recalculation.
            If (tbGravityX.TextLength) Then
                If Not Double.TryParse(tbGravityX.Text, gLevelX) Then
                    Return
                End If
            Else
                gLevelX = 0.0#
            End If
            If (tbGravityY.TextLength) Then
                If Not Double.TryParse(tbGravityY.Text, gLevelY) Then
                    Return
                End If
            Else
                gLevelY = 0.0#
            End If
            If (tbGravityZ.TextLength) Then
                If Not Double.TryParse(tbGravityZ.Text, gLevelZ) Then
                    Return
                End If
            Else
                gLevelZ = 0.0#
            End If
        End If
        ' Rotation rates follow the same rule as the gravity components: a blank box means 0 and
        ' unparsable text stops the run.
        If (tbOmegaX.TextLength) Then
            If Not Double.TryParse(tbOmegaX.Text, OmegaX) Then
                Return
            End If
        Else
            OmegaX = 0.0#
        End If
        If (tbOmegaY.TextLength) Then
            If Not Double.TryParse(tbOmegaY.Text, OmegaY) Then
                Return
            End If
        Else
            OmegaY = 0.0#
        End If
        If (tbOmegaZ.TextLength) Then
            If Not Double.TryParse(tbOmegaZ.Text, OmegaZ) Then
                Return
            End If
        Else
            OmegaZ = 0.0#
        End If
        ' Dimensional mode gives unit numbers per metre: Bond in 1/m^2 and Weber in 1/m^3.
        ' Non-dimensional mode multiplies Bond by length^2 and Weber by length^3. With rho = 1000,
        ' sigma = 0.02 and OmegaX = 2, WeberX = 1000*4/0.02 = 200000 1/m^3. With length 0.01 it
        ' becomes 200000*1e-6 = 0.2. The results go to the solver as their boxes read, so they are
        ' written with a decimal point whatever the user's locale.
        If rbGVector1.Checked Then
            ' gConstant scales the entered level, so gLevel acts as a multiple of it and doubling
            ' gLevel doubles Bond. With sigma 0 the division gives Infinity or NaN, and that text
            ' is written into the box.
            If gGeomDimensional Then
                Bond = rho * gLevel * gConstant / sigma
                Me.tbGeneralBond.Text = Bond.ToString("E", Globalization.CultureInfo.InvariantCulture)
                ' Diagonal terms square one rate, so their sign follows rho/sigma whatever the
                ' rate's sign. Cross terms multiply two rates and turn negative when the rates
                ' differ in sign. With rho 1000, sigma 0.02, OmegaX 2 and OmegaY -3, WeberXY is
                ' 1000*(-6)/0.02 = -300000, written -3.000000E+005.
                WeberX = rho * OmegaX * OmegaX / sigma
                WeberY = rho * OmegaY * OmegaY / sigma
                WeberZ = rho * OmegaZ * OmegaZ / sigma
                WeberXY = rho * OmegaX * OmegaY / sigma
                WeberYZ = rho * OmegaY * OmegaZ / sigma
                WeberZX = rho * OmegaZ * OmegaX / sigma
                tbWeberX.Text = WeberX.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberY.Text = WeberY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZ.Text = WeberZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                tbWeberXY.Text = WeberXY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberYZ.Text = WeberYZ.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZX.Text = WeberZX.ToString("E", Globalization.CultureInfo.InvariantCulture)
            Else
                ' The same products, times length squared for Bond and length cubed for Weber.
                ' With length 0.1 the cross term above becomes -300000*0.001 = -300, and Bond is
                ' 0.01 times its unit value.
                Bond = rho * gLevel * gConstant * length * length / sigma
                Me.tbGeneralBond.Text = Bond.ToString("E", Globalization.CultureInfo.InvariantCulture)
                WeberX = rho * OmegaX * OmegaX * length * length * length / sigma
                WeberY = rho * OmegaY * OmegaY * length * length * length / sigma
                WeberZ = rho * OmegaZ * OmegaZ * length * length * length / sigma
                WeberXY = rho * OmegaX * OmegaY * length * length * length / sigma
                WeberYZ = rho * OmegaY * OmegaZ * length * length * length / sigma
                WeberZX = rho * OmegaZ * OmegaX * length * length * length / sigma
                tbWeberX.Text = WeberX.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberY.Text = WeberY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZ.Text = WeberZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                tbWeberXY.Text = WeberXY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberYZ.Text = WeberYZ.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZX.Text = WeberZX.ToString("E", Globalization.CultureInfo.InvariantCulture)

            End If
        Else
            If gGeomDimensional Then
                ' Each component gets its own Bond number from the single-level formula. An empty
                ' component box, parsed as 0, gives 0.000000E+000.
                BondX = rho * gLevelX * gConstant / sigma
                tbBondX.Text = BondX.ToString("E", Globalization.CultureInfo.InvariantCulture)
                BondY = rho * gLevelY * gConstant / sigma
                tbBondY.Text = BondY.ToString("E", Globalization.CultureInfo.InvariantCulture)
                BondZ = rho * gLevelZ * gConstant / sigma
                tbBondZ.Text = BondZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                WeberX = rho * OmegaX * OmegaX / sigma
                WeberY = rho * OmegaY * OmegaY / sigma
                WeberZ = rho * OmegaZ * OmegaZ / sigma
                WeberXY = rho * OmegaX * OmegaY / sigma
                WeberYZ = rho * OmegaY * OmegaZ / sigma
                WeberZX = rho * OmegaZ * OmegaX / sigma
                tbWeberX.Text = WeberX.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberY.Text = WeberY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZ.Text = WeberZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                tbWeberXY.Text = WeberXY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberYZ.Text = WeberYZ.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZX.Text = WeberZX.ToString("E", Globalization.CultureInfo.InvariantCulture)
            Else
                ' Non-dimensional components scale by length squared, as the single Bond number
                ' does. The Weber block matches the spherical branch because rotation does not
                ' depend on how gravity was entered.
                BondX = rho * gLevelX * gConstant * length * length / sigma
                tbBondX.Text = BondX.ToString("E", Globalization.CultureInfo.InvariantCulture)
                BondY = rho * gLevelY * gConstant * length * length / sigma
                tbBondY.Text = BondY.ToString("E", Globalization.CultureInfo.InvariantCulture)
                BondZ = rho * gLevelZ * gConstant * length * length / sigma
                tbBondZ.Text = BondZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                WeberX = rho * OmegaX * OmegaX * length * length * length / sigma
                WeberY = rho * OmegaY * OmegaY * length * length * length / sigma
                WeberZ = rho * OmegaZ * OmegaZ * length * length * length / sigma
                WeberXY = rho * OmegaX * OmegaY * length * length * length / sigma
                WeberYZ = rho * OmegaY * OmegaZ * length * length * length / sigma
                WeberZX = rho * OmegaZ * OmegaX * length * length * length / sigma
                tbWeberX.Text = WeberX.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberY.Text = WeberY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZ.Text = WeberZ.ToString("E", Globalization.CultureInfo.InvariantCulture)
                tbWeberXY.Text = WeberXY.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberYZ.Text = WeberYZ.ToString("E", Globalization.CultureInfo.InvariantCulture) : tbWeberZX.Text = WeberZX.ToString("E", Globalization.CultureInfo.InvariantCulture)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Density, surface tension, length and rotation rates recalculate on Leave, once focus moves
    ''' away, not on every keystroke.
    ''' </summary>
    Private Sub tbDensity_TextChanged(sender As Object, e As EventArgs) Handles tbDensity.Leave

        reCalcBoWe()

    End Sub

    Private Sub tbDensEng_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub tbSurfaceTension_TextChanged(sender As Object, e As EventArgs) Handles tbSurfaceTension.Leave

        reCalcBoWe()

    End Sub

    Private Sub tbSurfTenENG_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub tbLength_TextChanged(sender As Object, e As EventArgs) Handles tbLength.Leave

        reCalcBoWe()

    End Sub

    Private Sub tbLenEng_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box, as for the other boxes, and also when the pointer does.
    ''' </summary>
    Private Sub tbGravity_Leave(sender As Object, e As EventArgs) Handles tbGravity.Leave, tbGravity.MouseLeave

        reCalcBoWe()

    End Sub

    ''' <summary>
    ''' The angles take no part in the Bond calculation; btnAdd reads them only when it sends them,
    ''' so these handlers do nothing.
    ''' </summary>
    Private Sub tbAzimuthAngle_TextChanged(sender As Object, e As EventArgs) Handles tbAzimuthAngle.Leave

    End Sub
    Private Sub tbPolarAngle_TextChanged(sender As Object, e As EventArgs) Handles tbPolarAngle.Leave

    End Sub
    ''' <summary>
    ''' Gravity components also recalculate on every keystroke. Partial text such as a lone minus
    ''' sign fails to parse and ends that run, so the result boxes update once the text becomes a
    ''' number.
    ''' </summary>
    Private Sub tbGravityX_TextChanged(sender As Object, e As EventArgs) Handles tbGravityX.Leave, tbGravityX.TextChanged
        reCalcBoWe()
    End Sub

    Private Sub tbGravityY_TextChanged(sender As Object, e As EventArgs) Handles tbGravityY.Leave, tbGravityY.TextChanged
        reCalcBoWe()
    End Sub

    Private Sub tbGravityZ_TextChanged(sender As Object, e As EventArgs) Handles tbGravityZ.Leave, tbGravityZ.TextChanged
        reCalcBoWe()
    End Sub

    Private Sub tbOmegaX_TextChanged(sender As Object, e As EventArgs) Handles tbOmegaX.Leave

        reCalcBoWe()

    End Sub
    Private Sub tbOmegaY_TextChanged(sender As Object, e As EventArgs) Handles tbOmegaY.Leave

        reCalcBoWe()

    End Sub
    Private Sub tbOmegaZ_TextChanged(sender As Object, e As EventArgs) Handles tbOmegaZ.Leave

        reCalcBoWe()

    End Sub

    Private Sub tbGravityEng_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Forces a recalculation from the current boxes without waiting for a focus change.
    ''' </summary>
    Private Sub btnComputeBond_Click(sender As Object, e As EventArgs) Handles btnCompute.Click

        'find bond number
        reCalcBoWe()

    End Sub

    ''' <summary>
    ''' Sends the settings in a set order: Bond values, the matching initialisation script and
    ''' GravitationEnergy. If rotation is on, the Weber values, rotation centres, the Weber script
    ''' and RotationEnergy follow. It then saves the boxes and hides the form. Each early Return
    ''' leaves commands already sent in place, skips saving and keeps the form open; pressing Add
    ''' again resends everything from the start.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim rot1KE As Integer = 0
        Dim rot2KE As Integer = 0
        Dim rot3KE As Integer = 0

        If rbGVector1.Checked Then
            ' Only a blank Bond box blocks the spherical path. The gravity box is not checked
            ' here, since the Bond box is what gets sent.
            If tbGeneralBond.Text.Trim <> "" Then  '' have bond number
                ' Values go out as the boxes' text, not as the parsed fields, so whatever the box
                ' shows, typed or computed, is what gets assigned.
                SendCommand("bond_ini := " & tbGeneralBond.Text, gSEProcess)
                gParNameAdd("bond", tbGeneralBond.Text)
                ' The polar angle is checked after bond_ini has been sent, so a missing angle
                ' leaves that assignment in place. The azimuth check likewise comes after bond_phi
                ' has gone out.
                If tbPolarAngle.Text.Trim = "" Then
                    show_message("Input a value of the polar angle, please", "Body Potential Energy Setup")
                    Return
                End If
                SendCommand("bond_phi := " & tbPolarAngle.Text, gSEProcess)
                gParNameAdd("bond_phi", tbPolarAngle.Text)
                If tbAzimuthAngle.Text.Trim = "" Then
                    show_message("Input a value of the azimuth angle, please", "Body Potential Energy Setup")
                    Return
                End If
                SendCommand("bond_theta := " & tbAzimuthAngle.Text, gSEProcess)
                gParNameAdd("bond_theta", tbAzimuthAngle.Text)

            Else
                show_message("Input a value of the gravitational acceleration or Bond number, please", "Body Potential Energy Setup")
                Return
            End If
            ' The spherical script is read only after bond_ini, bond_phi and bond_theta are all
            ' assigned. The path is built on fwdpath, and the echo argument is the inverse of
            ' gComEchoed.
            quiet_load("read """ & fwdpath & "lib/bond_initialize_sph.ses""", Not gComEchoed)
        Else
            ' The component path has no validation: a blank box sends an explicit 0, so each of
            ' the three names is assigned before the Cartesian script is read.
            If tbBondX.TextLength Then
                SendCommand("bond_x_ini := " & tbBondX.Text, gSEProcess)
                gParNameAdd("bond_x", tbBondX.Text)
            Else
                SendCommand("bond_x_ini := 0 ", gSEProcess)
                gParNameAdd("bond_x", "0")
            End If
            If tbBondY.TextLength Then
                SendCommand("bond_y_ini := " & tbBondY.Text, gSEProcess)
                gParNameAdd("bond_y", tbBondY.Text)
            Else
                SendCommand("bond_y_ini := 0", gSEProcess)
                gParNameAdd("bond_y", "0")
            End If
            If tbBondZ.TextLength Then
                SendCommand("bond_z_ini := " & tbBondZ.Text, gSEProcess)
                gParNameAdd("bond_z", tbBondZ.Text)
            Else
                SendCommand("bond_z_ini := 0", gSEProcess)
                gParNameAdd("bond_z", "0")
            End If
            quiet_load("read """ & fwdpath & "lib/bond_initialize_car.ses""", Not gComEchoed)
        End If

        ' Runs after the script for the chosen gravity form has been read, whichever branch was
        ' taken.
        GravitationEnergy()

        ' Rotation settings are sent only while the check box is on; otherwise the Weber and
        ' centre boxes are ignored here, though Save_bondWeber still writes them.
        If (cbRotationKE.Checked = True) Then
            ' An axis counts as active when its Weber box is non-empty, so a box holding "0", the
            ' default text, still activates it and sets its flag. Rotation about x pairs weber_x
            ' with the yz cross term and needs the y and z coordinates of the centre.
            If tbWeberX.TextLength Then
                rot1KE = 1
                SendCommand("weber_x_ini := " & tbWeberX.Text, gSEProcess)
                gParNameAdd("weber_x", tbWeberX.Text)
                ' A blank cross-term box is replaced by 0 with a warning rather than stopping,
                ' while a blank centre coordinate below stops the whole operation.
                If tbWeberYZ.TextLength Then
                    SendCommand("weber_yz_ini := " & tbWeberYZ.Text, gSEProcess)
                    gParNameAdd("weber_yz", tbWeberYZ.Text)
                Else
                    SendCommand("weber_yz_ini := 0", gSEProcess)
                    show_message("weber_yz appears to be zero!", "Rotation Energy")
                    gParNameAdd("weber_yz", "0")
                End If
                ' Only emptiness is checked; the coordinate text is sent unchanged. Returning here
                ' skips the remaining axes, the Weber script, RotationEnergy and the save, after
                ' weber_x and its cross term have already been sent.
                If tbCRXy.TextLength = 0 Then
                    show_message("Please enter a real number for y coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                If tbCRXz.TextLength = 0 Then
                    show_message("Please enter a real number for z coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                SendCommand("CRXy := " & tbCRXy.Text, gSEProcess)
                SendCommand("CRXz := " & tbCRXz.Text, gSEProcess)
            End If
            ' Same pattern for rotation about y: cross term zx and centre coordinates x and z.
            If tbWeberY.TextLength Then
                rot2KE = 1
                SendCommand("weber_y_ini := " & tbWeberY.Text, gSEProcess)
                gParNameAdd("weber_y", tbWeberY.Text)
                If tbWeberZX.TextLength Then
                    SendCommand("weber_zx_ini := " & tbWeberZX.Text, gSEProcess)
                    gParNameAdd("weber_zx", tbWeberZX.Text)
                Else
                    SendCommand("weber_zx_ini := 0", gSEProcess)
                    show_message("weber_zx appears to be zero!", "Rotation Energy")
                    gParNameAdd("weber_zx", "0")
                End If
                If tbCRYx.TextLength = 0 Then
                    show_message("Please enter a real number for x coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                If tbCRYz.TextLength = 0 Then
                    show_message("Please enter a real number for z coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                SendCommand("CRYx := " & tbCRYx.Text, gSEProcess)
                SendCommand("CRYz := " & tbCRYz.Text, gSEProcess)
            End If
            ' Same pattern for rotation about z: cross term xy and centre coordinates x and y.
            If tbWeberZ.TextLength Then
                rot3KE = 1
                SendCommand("weber_z_ini := " & tbWeberZ.Text, gSEProcess)
                gParNameAdd("weber_z", tbWeberZ.Text)
                If tbWeberXY.TextLength Then
                    SendCommand("weber_xy_ini := " & tbWeberXY.Text, gSEProcess)
                    gParNameAdd("weber_xy", tbWeberXY.Text)
                Else
                    SendCommand("weber_xy_ini := 0", gSEProcess)
                    show_message("weber_xy appears to be zero!", "Rotation Energy")
                    gParNameAdd("weber_xy", "0")
                End If
                If tbCRZx.TextLength = 0 Then
                    show_message("Please enter a real number for x coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                If tbCRZy.TextLength = 0 Then
                    show_message("Please enter a real number for y coordinate of the rotating center!", "Rotation Energy")
                    Return
                End If
                SendCommand("CRZx := " & tbCRZx.Text, gSEProcess)
                SendCommand("CRZy := " & tbCRZy.Text, gSEProcess)
            End If
            ' Read once, after the assignments for every active axis have been sent.
            quiet_load("read """ & fwdpath & "lib/weber_initialize.ses""", Not gComEchoed)

            ' Each flag is 1 for an axis whose Weber box had text and 0 otherwise. With all three
            ' boxes blank, RotationEnergy still runs with (0, 0, 0).
            RotationEnergy(rot1KE, rot2KE, rot3KE)
        End If

        ' Reached only when every step above completed without an early Return, so the file
        ' matches the last fully sent setup.
        Save_bondWeber()

        ' Hiding raises VisibleChanged, so the load handler reads back the file just written.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Writes one "key = value" line per box in a fixed order that Open_bondWeber reads back by
    ''' position, not by key. Adding, removing or reordering a line here must be mirrored there.
    ''' Opening a StreamWriter on a path replaces any existing file.
    ''' </summary>
    Public Sub Save_bondWeber()

        Using writer As New StreamWriter(bwdpath & "communication\history\BondWeber_setup.txt")
            ' The first line records the radio button state; gGeomDimensional is kept in step with
            ' it by the radio handlers.
            If rbDimensional.Checked Then
                writer.WriteLine("dimension = 1")
            Else
                writer.WriteLine("dimension = 0")
            End If
            ' Combo boxes are saved by their text. The pressure label and unit are saved as well
            ' because the liquid choice can change them to viscosity.
            writer.WriteLine("liquid = " & cbLiquid.Text)
            writer.WriteLine("temperature = " & cbTemperature.Text)
            writer.WriteLine("pLabel = " & labPressure.Text)
            writer.WriteLine("pressure = " & cbPressure.Text)
            writer.WriteLine("pUnit = " & labPressureUnit.Text)
            writer.WriteLine("density = " & tbDensity.Text)
            writer.WriteLine("surfaceTension = " & tbSurfaceTension.Text)
            writer.WriteLine("length = " & tbLength.Text)
            writer.WriteLine("gravity = " & tbGravity.Text)
            writer.WriteLine("bond = " & tbGeneralBond.Text)
            writer.WriteLine("azimuthAngle = " & tbAzimuthAngle.Text)
            writer.WriteLine("polarAngle = " & tbPolarAngle.Text)
            writer.WriteLine("gravityX = " & tbGravityX.Text)
            writer.WriteLine("gravityY = " & tbGravityY.Text)
            writer.WriteLine("gravityZ = " & tbGravityZ.Text)
            writer.WriteLine("bond_x = " & tbBondX.Text)
            writer.WriteLine("bond_y = " & tbBondY.Text)
            writer.WriteLine("bond_z = " & tbBondZ.Text)
            ' The rotation check box is stored as 1 or 0 between the bond and omega lines,
            ' matching the read order.
            If (cbRotationKE.Checked = True) Then
                writer.WriteLine("cbRotationKE_Checked = 1")
            Else
                writer.WriteLine("cbRotationKE_Checked = 0")
            End If
            writer.WriteLine("omegaX = " & tbOmegaX.Text)
            writer.WriteLine("omegaY = " & tbOmegaY.Text)
            writer.WriteLine("omegaZ = " & tbOmegaZ.Text)
            writer.WriteLine("weber_x = " & tbWeberX.Text)
            writer.WriteLine("weber_yz = " & tbWeberYZ.Text)
            writer.WriteLine("weber_y = " & tbWeberY.Text)
            writer.WriteLine("weber_zx = " & tbWeberZX.Text)
            writer.WriteLine("weber_z = " & tbWeberZ.Text)
            writer.WriteLine("weber_xy = " & tbWeberXY.Text)
            writer.WriteLine("CRXy = " & tbCRXy.Text)
            writer.WriteLine("CRXz = " & tbCRXz.Text)
            writer.WriteLine("CRYx = " & tbCRYx.Text)
            writer.WriteLine("CRYz = " & tbCRYz.Text)
            writer.WriteLine("CRZx = " & tbCRZx.Text)
            writer.WriteLine("CRZy = " & tbCRZy.Text)
            writer.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Restores the boxes from the settings file by reading lines in the order Save_bondWeber
    ''' writes them. Each value is taken by cutting off a known key prefix and the key is never
    ''' compared, so lines in another order would load values into the wrong boxes. With no file,
    ''' every box is set to 0 and the lists start at their first entries.
    ''' </summary>
    Public Sub Open_bondWeber()
        ' Same path as Save_bondWeber, built on bwdpath.
        If File.Exists(bwdpath & "communication\history\BondWeber_setup.txt") Then
            Try
                Dim line As String
                Using reader As New StreamReader(bwdpath & "communication\history\BondWeber_setup.txt")
                    ' Any first line other than the exact dimensional marker, including a blank
                    ' one, selects non-dimensional mode. Checking the radio button may also run
                    ' its handler; gGeomDimensional is set here so it is right even when no event
                    ' fires.
                    If reader.ReadLine() = "dimension = 1" Then
                        rbDimensional.Checked = True
                        gGeomDimensional = True
                    Else
                        rbNonDimensional.Checked = True
                        gGeomDimensional = False
                    End If
                    ' line holds only the expected prefix so its length can be cut off; the prefix
                    ' text is never matched against the file's line.
                    line = "liquid = "
                    Me.cbLiquid.Text = reader.ReadLine.Substring(line.Length)
                    line = "temperature = "
                    Me.cbTemperature.Text = reader.ReadLine.Substring(line.Length)
                    line = "pLabel = "
                    Me.labPressure.Text = reader.ReadLine.Substring(line.Length)
                    line = "pressure = "
                    Me.cbPressure.Text = reader.ReadLine.Substring(line.Length)
                    line = "pUnit = "
                    Me.labPressureUnit.Text = reader.ReadLine.Substring(line.Length)
                    line = "density = "
                    ' Density and surface tension are read after liquid, temperature and pressure,
                    ' so any values those combo boxes' handlers put in these boxes are replaced by
                    ' the saved numbers. "density = " has 10 characters, so "density = 792.1262"
                    ' yields "792.1262".
                    Me.tbDensity.Text = reader.ReadLine.Substring(line.Length)
                    line = "surfaceTension = "
                    Me.tbSurfaceTension.Text = reader.ReadLine.Substring(line.Length)
                    line = "length = "
                    Me.tbLength.Text = reader.ReadLine.Substring(line.Length)
                    line = "gravity = "
                    Me.tbGravity.Text = reader.ReadLine.Substring(line.Length)
                    line = "bond = "
                    Me.tbGeneralBond.Text = reader.ReadLine.Substring(line.Length)
                    line = "azimuthAngle = "
                    Me.tbAzimuthAngle.Text = reader.ReadLine.Substring(line.Length)
                    line = "polarAngle = "
                    Me.tbPolarAngle.Text = reader.ReadLine.Substring(line.Length)
                    line = "gravityX = "
                    Me.tbGravityX.Text = reader.ReadLine.Substring(line.Length)
                    line = "gravityY = "
                    Me.tbGravityY.Text = reader.ReadLine.Substring(line.Length)
                    line = "gravityZ = "
                    Me.tbGravityZ.Text = reader.ReadLine.Substring(line.Length)
                    line = "bond_x = "
                    Me.tbBondX.Text = reader.ReadLine.Substring(line.Length)
                    ' bond_y and bond_z reuse the bond_x prefix length; all three prefixes are 9
                    ' characters, so the cut is the same.
                    Me.tbBondY.Text = reader.ReadLine.Substring(line.Length)
                    Me.tbBondZ.Text = reader.ReadLine.Substring(line.Length)
                    ' Needs an exact match; any other text leaves rotation unchecked.
                    If reader.ReadLine() = "cbRotationKE_Checked = 1" Then
                        cbRotationKE.Checked = True
                    Else
                        cbRotationKE.Checked = False
                    End If

                    line = "omegaX = "
                    Me.tbOmegaX.Text = reader.ReadLine.Substring(line.Length)
                    line = "omegaY = "
                    Me.tbOmegaY.Text = reader.ReadLine.Substring(line.Length)
                    line = "omegaZ = "
                    Me.tbOmegaZ.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_x = "
                    Me.tbWeberX.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_yz = "
                    Me.tbWeberYZ.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_y = "
                    Me.tbWeberY.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_zx = "
                    Me.tbWeberZX.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_z = "
                    Me.tbWeberZ.Text = reader.ReadLine.Substring(line.Length)
                    line = "weber_xy = "
                    Me.tbWeberXY.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRXy = "
                    Me.tbCRXy.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRXz = "
                    Me.tbCRXz.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRYx = "
                    Me.tbCRYx.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRYz = "
                    Me.tbCRYz.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRZx = "
                    Me.tbCRZx.Text = reader.ReadLine.Substring(line.Length)
                    line = "CRZy = "
                    Me.tbCRZy.Text = reader.ReadLine.Substring(line.Length)
                    reader.Close()

                End Using
            Catch ex As Exception
                ' Catches any read failure, such as a shorter file where ReadLine returns Nothing
                ' and Substring throws. Boxes filled before the failure keep their loaded values,
                ' and the rest keep what they had.
                show_message(ex.ToString, "Body Potential Energy Setup")
            End Try
        Else
            ' set to the initial values
            cbLiquid.SelectedIndex = 0
            cbTemperature.SelectedIndex = 0
            labPressure.Text = "0" : cbPressure.SelectedIndex = 0 : labPressureUnit.Text = "0"
            ' Setting the list positions above may run the liquid, temperature and pressure chain,
            ' which fills density and surface tension from the tables. These assignments then
            ' overwrite both with "0".
            tbDensity.Text = "0" : tbSurfaceTension.Text = "0" : tbLength.Text = "0" : tbGravity.Text = "0" : tbGeneralBond.Text = "0" : tbAzimuthAngle.Text = "0" : tbPolarAngle.Text = "0" : tbGravityX.Text = "0" : tbGravityY.Text = "0" : tbGravityZ.Text = "0" : tbBondX.Text = "0" : tbBondY.Text = "0" : tbBondZ.Text = "0"
            tbOmegaX.Text = "0" : tbOmegaY.Text = "0" : tbOmegaZ.Text = "0"
            tbBondX.Text = "0" : tbBondY.Text = "0" : tbBondZ.Text = "0"
            tbWeberX.Text = "0" : tbWeberYZ.Text = "0" : tbWeberY.Text = "0" : tbWeberZX.Text = "0" : tbWeberZ.Text = "0" : tbWeberXY.Text = "0"
            tbCRXy.Text = "0" : tbCRXz.Text = "0" : tbCRYx.Text = "0" : tbCRYz.Text = "0" : tbCRZx.Text = "0" : tbCRZy.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the length box and the unit captions and sets gGeomDimensional.
    ''' rbNonDimensional's handler does the same in the opposite sense and also sets the general
    ''' Bond label and the rotation-centre labels.
    ''' </summary>
    Private Sub rbDimensional_CheckedChanged(sender As Object, e As EventArgs) Handles rbDimensional.CheckedChanged
        If rbDimensional.Checked Then

            labLength.Visible = False : tbLength.Visible = False : labLengthUnit.Visible = False
            labBond.Text = "Unit Bond Number"
            labBondUnit.Visible = True
            labWeber.Text = "Unit Weber number"
            labWeberUnit1.Visible = True
            labWeberUnit2.Visible = True
            labWeberUnit3.Visible = True
            gGeomDimensional = True
        Else
            labLength.Visible = True : tbLength.Visible = True : labLengthUnit.Visible = True
            labBond.Text = "Bond Number"
            labBondUnit.Visible = False
            labWeber.Text = "Weber number"
            labWeberUnit1.Visible = False
            labWeberUnit2.Visible = False
            labWeberUnit3.Visible = False
            gGeomDimensional = False
        End If

        ' Recalculates only once IgnoreEvents is False; while it is True, switching mode changes
        ' labels without touching the results.
        If Not IgnoreEvents Then reCalcBoWe()

    End Sub

    Private Sub rbNonDimensional_CheckedChanged(sender As Object, e As EventArgs) Handles rbNonDimensional.CheckedChanged
        If rbNonDimensional.Checked Then
            labLength.Visible = True : tbLength.Visible = True : labLengthUnit.Visible = True
            labGeneralBond.Text = "Bond Number"
            labGeneralBondUnit.Visible = False
            labBond.Text = "Bond Number"
            labBondUnit.Visible = False
            labWeber.Text = "Weber number"
            labWeberUnit1.Visible = False
            labWeberUnit2.Visible = False
            labWeberUnit3.Visible = False
            gGeomDimensional = False
            ' The rotation-centre labels and labGeneralBond are changed only by this handler, and
            ' the centre labels show only in dimensional mode.
            labCRyz.Visible = False
            labCRxz.Visible = False
            labCRxy.Visible = False
        Else
            labLength.Visible = False : tbLength.Visible = False : labLengthUnit.Visible = False
            labGeneralBond.Text = "Unit Bond Number"
            labGeneralBondUnit.Visible = True
            labBond.Text = "Unit Bond Number"
            labBondUnit.Visible = True
            labWeber.Text = "Unit Weber number"
            labWeberUnit1.Visible = True
            labWeberUnit2.Visible = True
            labWeberUnit3.Visible = True
            gGeomDimensional = True
            labCRyz.Visible = True
            labCRxz.Visible = True
            labCRxy.Visible = True
        End If

        If Not IgnoreEvents Then reCalcBoWe()

    End Sub

    ''' <summary>
    ''' First link of a chain. Picking a liquid fills the temperature list and selects its first
    ''' entry, which fills the pressure list and selects its first entry, which loads density and
    ''' surface tension from the tables and recalculates. Each list is rebuilt from scratch, so an
    ''' entry's position, not its text, ties it to its table values.
    ''' </summary>
    Private Sub cbLiquid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLiquid.SelectedIndexChanged

        ' Old entries are cleared first so the lists never mix values of two liquids, and the
        ' density box stays blank until the chain refills it.
        cbTemperature.Items.Clear()
        cbTemperature.Text = ""
        cbPressure.Items.Clear()
        cbPressure.Text = ""
        tbDensity.Text = ""

        ' Case numbers are positions in cbLiquid's list and must stay in step with the same
        ' positions in the temperature, pressure and property handlers.
        Select Case cbLiquid.SelectedIndex
            Case 0 ' ethanol
                labPressure.Text = "Pressure"
                labPressureUnit.Text = "(MPa)"
                cbTemperature.Items.Add("250")
                cbTemperature.Items.Add("290")
                cbTemperature.Items.Add("310")
            Case 1 ' hydrogen
                labPressure.Text = "Pressure"
                labPressureUnit.Text = "(MPa)"
                cbTemperature.Items.Add("18.109")
                cbTemperature.Items.Add("20.233")
                cbTemperature.Items.Add("21.679")
                cbTemperature.Items.Add("22.812")
                cbTemperature.Items.Add("24.579")
                cbTemperature.Items.Add("25.969")
                cbTemperature.Items.Add("27.132")


            Case 2 ' methane
                labPressure.Text = "Pressure"
                labPressureUnit.Text = "(MPa)"
                cbTemperature.Items.Add("103.74")
                cbTemperature.Items.Add("111.51")
                cbTemperature.Items.Add("116.66")
                cbTemperature.Items.Add("120.62")
            Case 3 ' oxygen
                labPressure.Text = "Pressure"
                labPressureUnit.Text = "(MPa)"
                cbTemperature.Items.Add("83.937")
                cbTemperature.Items.Add("90.062")
                cbTemperature.Items.Add("94.115")
                cbTemperature.Items.Add("97.236")
            Case 4 ' FC-72
                labPressure.Text = "Pressure"
                labPressureUnit.Text = "(MPa)"
                cbTemperature.Items.Add("298")
            Case 5 ' Novec HFE-7500
                ' For the last two entries the pressure box holds kinematic viscosity choices, and
                ' the label and unit change to match. The third list still drives the property
                ' lookup by position.
                labPressure.Text = "Kinematic viscosity"
                labPressureUnit.Text = "(cSt)"
                cbTemperature.Items.Add("298")
            Case 6 ' Silicone Oil (PDMS)
                labPressure.Text = "Kinematic viscosity"
                labPressureUnit.Text = "(cSt)"
                cbTemperature.Items.Add("298")
        End Select

        ' Selecting the first temperature raises cbTemperature's SelectedIndexChanged, continuing
        ' the chain.
        cbTemperature.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the third list for the chosen liquid and temperature. Each combination except the
    ''' last liquid's gets exactly one entry; the last liquid offers 25.
    ''' </summary>
    Private Sub cbTemperature_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTemperature.SelectedIndexChanged
        cbPressure.Items.Clear()
        cbPressure.Text = ""

        Select Case cbLiquid.SelectedIndex
            Case 0 ' ethanol t = 250, 290, 310
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        cbPressure.Items.Add("0.00027007")
                    Case 1
                        cbPressure.Items.Add("0.0048932")
                    Case 2
                        cbPressure.Items.Add("0.015298")
                End Select
            Case 1 ' Hydrogen t = 18.109 20.233  21.679 22.812 24.579 25.969 27.132 K
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        cbPressure.Items.Add("0.05")
                    Case 1
                        cbPressure.Items.Add("0.1")
                    Case 2
                        cbPressure.Items.Add("0.15")
                    Case 3
                        cbPressure.Items.Add("0.2")
                    Case 4
                        cbPressure.Items.Add("0.3")
                    Case 5
                        cbPressure.Items.Add("0.4")
                    Case 6
                        cbPressure.Items.Add("0.5")

                End Select
            Case 2 ' methane t = 103.74 111.51  116.66 120.62  K
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        cbPressure.Items.Add("0.05")
                    Case 1
                        cbPressure.Items.Add("0.1")
                    Case 2
                        cbPressure.Items.Add("0.15")
                    Case 3
                        cbPressure.Items.Add("0.2")
                End Select
            Case 3 ' oxygen t = 83.937  90.062  94.115  97.236  K
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        cbPressure.Items.Add("0.05")
                    Case 1
                        cbPressure.Items.Add("0.1")
                    Case 2
                        cbPressure.Items.Add("0.15")
                    Case 3
                        cbPressure.Items.Add("0.2")
                End Select
            Case 4 ' FC-72
                Select Case cbTemperature.SelectedIndex
                    Case 0 ' 298 K
                        cbPressure.Items.Add("0.0309")
                End Select
            Case 5 ' Novec HFE-7500
                Select Case cbTemperature.SelectedIndex
                    Case 0 ' 298 K
                        cbPressure.Items.Add("0.0309")
                End Select
            Case 6 ' oil PDMS
                Select Case cbTemperature.SelectedIndex
                    Case 0   ' 298 K
                        ' Twenty-five entries in the same order as the 25 values in each oil table
                        ' of the pressure handler; entry n here picks element n there.
                        cbPressure.Items.Add("0.65")
                        cbPressure.Items.Add("1")
                        cbPressure.Items.Add("1.5")
                        cbPressure.Items.Add("2")
                        cbPressure.Items.Add("3")
                        cbPressure.Items.Add("5")
                        cbPressure.Items.Add("7")
                        cbPressure.Items.Add("10")
                        cbPressure.Items.Add("20")
                        cbPressure.Items.Add("50")
                        cbPressure.Items.Add("100")
                        cbPressure.Items.Add("200")
                        cbPressure.Items.Add("350")
                        cbPressure.Items.Add("500")
                        cbPressure.Items.Add("1000")
                        cbPressure.Items.Add("5000")
                        cbPressure.Items.Add("10000")
                        cbPressure.Items.Add("12500")
                        cbPressure.Items.Add("30000")
                        cbPressure.Items.Add("60000")
                        cbPressure.Items.Add("100000")
                        cbPressure.Items.Add("300000")
                        cbPressure.Items.Add("600000")
                        cbPressure.Items.Add("1000000")
                        cbPressure.Items.Add("2500000")

                End Select
        End Select

        ' Selecting the first entry raises cbPressure's SelectedIndexChanged, which loads the
        ' properties and recalculates.
        cbPressure.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Looks up density and surface tension for the current liquid, temperature and pressure
    ''' positions, writes them into their boxes, then recalculates. For every liquid but the last,
    ''' the temperature position picks the array element and the pressure position must be 0. For
    ''' the last liquid the single temperature is position 0 and the pressure position picks the
    ''' element.
    ''' </summary>
    Private Sub cbPressure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPressure.SelectedIndexChanged

        ' Density and surface-tension arrays are parallel: element i of one pairs with element i
        ' of the other. Each array's length matches the number of choices its liquid's lists
        ' offer; hydrogen, for example, has seven temperatures and seven values in each array.
        Dim dataEthanolDensity() As Double = {825.1440122, 792.1262, 774.95445}
        Dim dataHydrogenDensity() As Double = {72.39868, 69.5234, 67.2169, 65.1702, 61.4604, 57.9856, 54.5823}
        Dim dataMethaneDensity() As Double = {432.7392, 420.7954, 412.3751, 405.5534}
        Dim dataOxygenDensity() As Double = {1169.3628, 1137.3865, 1114.9929, 1097.0455}
        Dim dataFC72Density() As Double = {1680}
        Dim dataHFE7500Density() As Double = {1614}
        Dim dataOilDensity() As Double = {758.753, 815.585, 850.482, 870.423, 895.349, 915.29, 927.254, 932.24, 947.196, 957.166, 963.148, 965.142, 967.136, 968.133, 968.133, 970.128, 971.125, 971.125, 973.119, 973.119, 974.116, 974.116, 975.113, 975.113, 975.113}
        Dim dataEthanolSurfaceTension() As Double = {0.028069, 0.022818, 0.02028}
        Dim dataHydrogenSurfaceTension() As Double = {0.0023177, 0.0019717, 0.0017382, 0.0015567, 0.001276, 0.0010579, 0.00087746}
        Dim dataMethaneSurfaceTension() As Double = {0.015283, 0.013335, 0.012098, 0.011175}
        Dim dataOxygenSurfaceTension() As Double = {0.014761, 0.013205, 0.012194, 0.011426}
        Dim dataFC72SurfaceTension() As Double = {0.01}
        Dim dataHFE7500SurfaceTension() As Double = {0.0162}
        Dim dataOilSurfaceTension() As Double = {0.0159, 0.0174, 0.018, 0.0187, 0.0192, 0.0197, 0.0199, 0.0201, 0.0206, 0.0208, 0.0209, 0.021, 0.0211, 0.0211, 0.0212, 0.0213, 0.0215, 0.0215, 0.0215, 0.0215, 0.0215, 0.0215, 0.0216, 0.0216, 0.0216}
        Select Case cbLiquid.SelectedIndex
            Case 0
                ' ethanol
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                ' ToString uses the current culture, the same culture reCalcBoWe's
                                ' TryParse reads with.
                                tbDensity.Text = dataEthanolDensity(0).ToString
                                tbSurfaceTension.Text = dataEthanolSurfaceTension(0).ToString
                        End Select
                    Case 1
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataEthanolDensity(1).ToString
                                tbSurfaceTension.Text = dataEthanolSurfaceTension(1).ToString
                        End Select
                    Case 2
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataEthanolDensity(2).ToString
                                tbSurfaceTension.Text = dataEthanolSurfaceTension(2).ToString
                        End Select
                End Select
            Case 1
                ' hydrogen
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(0).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(0).ToString
                        End Select
                    Case 1
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(1).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(1).ToString
                        End Select
                    Case 2
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(2).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(2).ToString
                        End Select
                    Case 3
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(3).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(3).ToString
                        End Select
                    Case 4
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(4).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(4).ToString
                        End Select
                    Case 5
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(5).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(5).ToString
                        End Select
                    Case 6
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHydrogenDensity(6).ToString
                                tbSurfaceTension.Text = dataHydrogenSurfaceTension(6).ToString
                        End Select
                End Select

            Case 2
                ' methane
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataMethaneDensity(0).ToString
                                tbSurfaceTension.Text = dataMethaneSurfaceTension(0).ToString
                        End Select
                    Case 1
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataMethaneDensity(1).ToString
                                tbSurfaceTension.Text = dataMethaneSurfaceTension(1).ToString
                        End Select
                    Case 2
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataMethaneDensity(2).ToString
                                tbSurfaceTension.Text = dataMethaneSurfaceTension(2).ToString
                        End Select
                    Case 3
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataMethaneDensity(3).ToString
                                tbSurfaceTension.Text = dataMethaneSurfaceTension(3).ToString
                        End Select
                End Select
            Case 3
                ' oxygen
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataOxygenDensity(0).ToString
                                tbSurfaceTension.Text = dataOxygenSurfaceTension(0).ToString
                        End Select
                    Case 1
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataOxygenDensity(1).ToString
                                tbSurfaceTension.Text = dataOxygenSurfaceTension(1).ToString
                        End Select
                    Case 2
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataOxygenDensity(2).ToString
                                tbSurfaceTension.Text = dataOxygenSurfaceTension(2).ToString
                        End Select
                    Case 3
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataOxygenDensity(3).ToString
                                tbSurfaceTension.Text = dataOxygenSurfaceTension(3).ToString
                        End Select
                End Select
            Case 4 ' FC-72
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataFC72Density(0).ToString
                                tbSurfaceTension.Text = dataFC72SurfaceTension(0).ToString
                        End Select
                End Select
            Case 5 ' HFE-7500
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataHFE7500Density(0).ToString
                                tbSurfaceTension.Text = dataHFE7500SurfaceTension(0).ToString
                        End Select
                End Select
            Case 6 ' Oil PDMS
                Select Case cbTemperature.SelectedIndex
                    Case 0
                        ' The pressure position indexes both oil arrays directly; position 3, for
                        ' example, writes 870.423 and 0.0187.
                        Select Case cbPressure.SelectedIndex
                            Case 0
                                tbDensity.Text = dataOilDensity(0).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(0).ToString
                            Case 1
                                tbDensity.Text = dataOilDensity(1).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(1).ToString
                            Case 2
                                tbDensity.Text = dataOilDensity(2).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(2).ToString
                            Case 3
                                tbDensity.Text = dataOilDensity(3).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(3).ToString
                            Case 4
                                tbDensity.Text = dataOilDensity(4).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(4).ToString
                            Case 5
                                tbDensity.Text = dataOilDensity(5).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(5).ToString
                            Case 6
                                tbDensity.Text = dataOilDensity(6).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(6).ToString
                            Case 7
                                tbDensity.Text = dataOilDensity(7).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(7).ToString
                            Case 8
                                tbDensity.Text = dataOilDensity(8).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(8).ToString
                            Case 9
                                tbDensity.Text = dataOilDensity(9).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(9).ToString
                            Case 10
                                tbDensity.Text = dataOilDensity(10).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(10).ToString
                            Case 11
                                tbDensity.Text = dataOilDensity(11).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(11).ToString
                            Case 12
                                tbDensity.Text = dataOilDensity(12).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(12).ToString
                            Case 13
                                tbDensity.Text = dataOilDensity(13).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(13).ToString
                            Case 14
                                tbDensity.Text = dataOilDensity(14).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(14).ToString
                            Case 15
                                tbDensity.Text = dataOilDensity(15).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(15).ToString
                            Case 16
                                tbDensity.Text = dataOilDensity(16).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(16).ToString
                            Case 17
                                tbDensity.Text = dataOilDensity(17).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(17).ToString
                            Case 18
                                tbDensity.Text = dataOilDensity(18).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(18).ToString
                            Case 19
                                tbDensity.Text = dataOilDensity(19).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(19).ToString
                            Case 20
                                tbDensity.Text = dataOilDensity(20).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(20).ToString
                            Case 21
                                tbDensity.Text = dataOilDensity(21).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(21).ToString
                            Case 22
                                tbDensity.Text = dataOilDensity(22).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(22).ToString
                            Case 23
                                tbDensity.Text = dataOilDensity(23).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(23).ToString
                            Case 24
                                tbDensity.Text = dataOilDensity(24).ToString
                                tbSurfaceTension.Text = dataOilSurfaceTension(24).ToString
                        End Select
                End Select
        End Select

        ' Runs even when no case matched; the flag check inside stops it while the form is
        ' loading.
        reCalcBoWe()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        show_help(0, gBodyEnergyID, sender, e)
    End Sub


    ''' <summary>
    ''' Unchecking rbGVector1 also raises this event. For each choice this one handler enables the
    ''' level, Bond and angle boxes and disables the component boxes, or the reverse.
    ''' </summary>
    Private Sub rbGVector1_CheckedChanged(sender As Object, e As EventArgs) Handles rbGVector1.CheckedChanged
        If rbGVector1.Checked Then
            tbGravity.Enabled = True
            tbGeneralBond.Enabled = True
            tbAzimuthAngle.Enabled = True
            tbPolarAngle.Enabled = True
            tbGravityX.Enabled = False
            tbGravityY.Enabled = False
            tbGravityZ.Enabled = False
            tbBondX.Enabled = False
            tbBondY.Enabled = False
            tbBondZ.Enabled = False
        Else
            tbGravity.Enabled = False
            tbGeneralBond.Enabled = False
            tbAzimuthAngle.Enabled = False
            tbPolarAngle.Enabled = False
            tbGravityX.Enabled = True
            tbGravityY.Enabled = True
            tbGravityZ.Enabled = True
            tbBondX.Enabled = True
            tbBondY.Enabled = True
            tbBondZ.Enabled = True
        End If

        If Not IgnoreEvents Then reCalcBoWe()
    End Sub

    ''' <summary>
    ''' Only recalculates; rbGVector1's handler enables and disables the boxes for this choice when
    ''' it unchecks.
    ''' </summary>
    Private Sub rbGVector2_CheckedChanged(sender As Object, e As EventArgs) Handles rbGVector2.CheckedChanged
        If Not IgnoreEvents Then reCalcBoWe()
    End Sub
End Class
