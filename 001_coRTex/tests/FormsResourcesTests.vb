''' <summary>
''' Each form and user control of coRTex takes its layout, texts, list items and images from its
''' resources when it is made; a missing resource file or key throws there.
''' </summary>
Public Class FormsResourcesTests

    Private ReadOnly output As Xunit.Abstractions.ITestOutputHelper

    Public Sub New(ByVal output As Xunit.Abstractions.ITestOutputHelper)
        Me.output = output
    End Sub

    ' The failure came from the resources: none for the class, a key the designer reads and they
    ' lack (GetString gives Nothing to Items.AddRange, an empty image list to SetKeyName), or a
    ' value of another type.
    Private Shared Function IsResourceFailure(ByVal e As Exception) As Boolean
        Do While e IsNot Nothing
            If TypeOf e Is System.Resources.MissingManifestResourceException Then Return True
            Dim trace As String = If(e.StackTrace, "")
            If trace.Contains("ResourceManager") OrElse trace.Contains("ImageCollection.SetKeyName") OrElse
                trace.Contains("ObjectCollection.AddRange") OrElse trace.Contains("ToolStripItemCollection.AddRange") Then Return True
            e = e.InnerException
        Loop
        Return False
    End Function

    Private Shared Function FormAndControlTypes() As List(Of Type)
        Dim all As Type()
        Try
            all = System.Reflection.Assembly.Load("coRTex").GetTypes()
        Catch ex As System.Reflection.ReflectionTypeLoadException
            all = ex.Types
        End Try
        Dim found As New List(Of Type)
        Dim flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Instance Or
            System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic
        For Each t As Type In all
            If t Is Nothing OrElse t.IsAbstract OrElse t.ContainsGenericParameters Then Continue For
            If Not GetType(Form).IsAssignableFrom(t) AndAlso Not GetType(UserControl).IsAssignableFrom(t) Then Continue For
            If t.GetConstructor(flags, Nothing, Type.EmptyTypes, Nothing) Is Nothing Then Continue For
            found.Add(t)
        Next
        Return found
    End Function

    <Fact>
    Public Sub EveryFormAndUserControlIsMadeAndShownFromItsResources()
        Dim types As List(Of Type) = FormAndControlTypes()
        Dim failures As New List(Of String)
        Dim shown As Form = Nothing
        Dim handlerError As Exception = Nothing
        ' Message boxes a form puts up while it loads are closed (only this thread's windows); errors
        ' in its event handlers are kept instead of going to a dialog.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                        Dim open As Form = Application.OpenForms(i)
                                        If open IsNot shown AndAlso Not open.InvokeRequired Then open.Close()
                                    Next
                                End Sub
        Dim onError As System.Threading.ThreadExceptionEventHandler = Sub(sender, e) handlerError = e.Exception
        AddHandler Application.ThreadException, onError
        closer.Start()
        Try
            For Each t As Type In types
                handlerError = Nothing
                Try
                    Dim made As Control = CType(Activator.CreateInstance(t, True), Control)
                    ' A fix dialog starts its first stage's worker thread when it is shown, and that
                    ' thread calls back into the form after this test has closed it: made only.
                    If TypeOf made Is coRTex.FixDialog Then made.Dispose() : Continue For
                    shown = TryCast(made, Form)
                    If shown Is Nothing Then
                        shown = New Form With {.ClientSize = made.Size}
                        shown.Controls.Add(made)
                    End If
                    shown.Show()
                    Application.DoEvents()
                    shown.Close()
                    shown.Dispose()
                    If handlerError IsNot Nothing Then Throw handlerError
                Catch ex As Exception
                    If IsResourceFailure(ex) Then
                        failures.Add(t.Name & ": " & ex.ToString())
                    Else
                        output.WriteLine(t.Name & " (not a resource failure): " & ex.GetType().Name & ": " & ex.Message)
                    End If
                End Try
            Next
        Finally
            closer.Dispose()
            RemoveHandler Application.ThreadException, onError
        End Try
        output.WriteLine(types.Count & " form and user control types made")
        Assert.NotEmpty(types)
        Assert.Empty(failures)
    End Sub
End Class
