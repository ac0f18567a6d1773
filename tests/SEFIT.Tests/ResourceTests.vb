Imports SE_Interface
Imports Xunit

' The main program's windows read their icons, images, texts and layouts from their .resx and
' My.Resources when they are created: by Module1's globals at start, and with New elsewhere.
Public Class ResourceTests
    <Fact>
    Public Sub EveryFormIsCreatedWithItsResources()
        UiThread.Run(
            Sub()
                Dim failures As New List(Of String)
                Try
                    ' The globals of Module1 (gfrmEditor, gOutForm, gfrmParameters ...) as at start.
                    Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(UiThread.Module1.TypeHandle)
                Catch ex As Exception When FromResources(ex)
                    failures.Add("Module1: " & ex.GetBaseException().ToString())
                End Try
                For Each t As Type In GetType(frmEditor).Assembly.GetTypes()
                    If Not t.IsSubclassOf(GetType(Form)) OrElse t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
                    Try
                        Using f As Form = CType(Activator.CreateInstance(t), Form)
                        End Using
                    Catch ex As Exception When FromResources(ex)
                        failures.Add(t.Name & ": " & ex.GetBaseException().Message)
                    Catch ex As Exception
                        ' Not a resource fault: a window that needs the running engine to be created.
                    End Try
                Next
                Assert.Empty(failures)
            End Sub)
    End Sub

    ''' <summary>A fault of reading resources: a missing .resources or a value read from one.</summary>
    Private Shared Function FromResources(ex As Exception) As Boolean
        While ex IsNot Nothing
            If TypeOf ex Is Resources.MissingManifestResourceException OrElse (ex.StackTrace IsNot Nothing AndAlso (ex.StackTrace.Contains("ResourceManager") OrElse ex.StackTrace.Contains("ResourceReader"))) Then Return True
            ex = ex.InnerException
        End While
        Return False
    End Function
End Class
