Imports System.Reflection
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The open star of the Pre-defined Geometry window's General tab, the one geometry there
' that its window writes itself (prebuilt\open_star\open_star_full.fe and its scripts, which read
' lib/surface_merging.ses), from the picker's button as the user presses it.
Public Class OpenStarTests
    <Fact>
    Public Sub OpenStarWritesItsModelWithItsParametersAndIterates()
        UiThread.Run(
            Sub()
                ModuleTests.Started()
                Dim picker As Form = CType(M.G("gfrmPrebGeoms"), Form)
                picker.Show()
                CType(UiThread.Member(picker, "TabControl1"), TabControl).SelectedIndex = 0
                CType(UiThread.Member(picker, "btnOpenStar"), Button).PerformClick()
                Dim forms As Object = GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
                Dim star As Form = CType(forms.frmOpenStar, Form)
                Assert.True(star.Visible)
                Assert.True(PluginTests.Counts(Sub() M.Invoke(star, "btnCreate_Click", Nothing, EventArgs.Empty))(1) > 0)
                Assert.Equal("vane_ct", CType(UiThread.Member(CType(forms.frmPrebuiltTemplate, Form), "labPar01"), Label).Text)
                PluginTests.Counts(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"g 5", M.G("gSEProcess")}))
                ' With the central cylinder the model loads as well.
                CType(UiThread.Member(star, "cbCentralCylinder"), CheckBox).Checked = True
                Assert.True(PluginTests.Counts(Sub() M.Invoke(star, "btnCreate_Click", Nothing, EventArgs.Empty))(1) > 0)
                CType(UiThread.Member(star, "cbCentralCylinder"), CheckBox).Checked = False
                ' Without lids the model loads and iterates too.
                CType(UiThread.Member(star, "ComboBox"), ComboBox).SelectedIndex = 1
                Assert.True(PluginTests.Counts(Sub() M.Invoke(star, "btnCreate_Click", Nothing, EventArgs.Empty))(1) > 0)
                PluginTests.Counts(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"g 5", M.G("gSEProcess")}))
                CType(UiThread.Member(star, "ComboBox"), ComboBox).SelectedIndex = 0
                ' Four vanes, the first at 0 degrees and the second on +y, load as well.
                CType(UiThread.Member(star, "tbVaneCount"), TextBox).Text = "4"
                Assert.True(PluginTests.Counts(Sub() M.Invoke(star, "btnCreate_Click", Nothing, EventArgs.Empty))(1) > 0)
                CType(UiThread.Member(star, "tbVaneCount"), TextBox).Text = "8"
                star.Hide()
            End Sub)
    End Sub
End Class
