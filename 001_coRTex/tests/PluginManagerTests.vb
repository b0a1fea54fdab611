''' <summary>
''' A plug-in panel built on MACTypes.cPanel; the tests copy this assembly into a plug-ins folder.
''' </summary>
Public Class TestPanel
    Inherits cPanel
    Implements IPanel

    ''' <summary>
    ''' Holds the arguments of the last message the host delivered; it stays Nothing until
    ''' SendMessageToPlugins reaches this panel.
    ''' </summary>
    Public Received As PluginMessageEventArgs

    ''' <summary>
    ''' The Implements clause binds the interface member to this method, so a host calling through
    ''' IBase lands here; Shadows hides the cPanel member of the same name.
    ''' </summary>
    Public Shadows Sub ReceiveMessageFromHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs) Implements IBase.ReceiveMessageFromHost
        Received = e
    End Sub
End Class

''' <summary>
''' The manager hands back one shared plugin for this type instead of building a new one per
''' request.
''' </summary>
Public Class TestSingletonPane
    Inherits cPanel
    Implements ISingletonPane
End Class

Public Class PluginManagerTests

    ''' <summary>
    ''' Each call makes a fresh randomly named temp folder and copies this test assembly into it as
    ''' TestPlugin.dll, so TestPanel and TestSingletonPane are found there as plug-in types.
    ''' </summary>
    Private Shared Function PluginFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.Copy(GetType(TestPanel).Assembly.Location, Path.Combine(folder, "TestPlugin.dll"))
        Return folder
    End Function

    ' Runs action and closes the manager's message boxes as they come up; returns how many came.
    Private Shared Function ReportsWhile(ByVal action As Action) As Integer
        Dim reports As Integer = 0
        ' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ' inside a modal message box's own loop, so it can close a box that is blocking action.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    ' The open forms are copied to a list first because closing a
                                    ' form changes Application.OpenForms during the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.Text = "ContosoFS Plugin Manager" Then
                                            reports += 1
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        ' Boxes shown after action returns are not counted.
        closer.Dispose()
        Return reports
    End Function

    <Fact>
    Public Sub LoadsCreatesAndMessagesAPanelPlugin()
        Dim manager As New cPluginManager
        manager.LoadPlugins(PluginFolder())
        Dim plugin As cPlugin = manager.CreatePlugin(manager.GetPluginType("TestPanel"), Nothing)
        Dim panel As TestPanel = plugin.Instance
        Assert.Equal("TestPanel", plugin.Name)
        ' The plugin created above is also the first entry the manager lists as a panel plug-in.
        Assert.Same(plugin, manager.GetPanelPlugins()(0))

        manager.SendMessageToPlugins("SetData", "42")
        Assert.Equal("SetData", panel.Received.strMessage)
        Assert.Equal("42", panel.Received.strParam1)

        Dim fromPlugin As cPlugin = Nothing
        Dim message As String = Nothing
        ' The manager passes the wrapping cPlugin as the sender, which lets the test check that
        ' the event is tied to the plugin it came from.
        AddHandler manager.EventToHost, Sub(p, e)
                                            fromPlugin = p
                                            message = e.strMessage
                                        End Sub
        panel.RaiseTestEvent()
        Assert.Same(plugin, fromPlugin)
        Assert.Equal("Raising Event From Plugin!", message)
    End Sub

    <Fact>
    Public Sub AnAssemblyWithATypeThatFailsToLoadIsReported()
        Dim folder As String = PluginFolder()
        ' BrokenPanel derives from a type whose assembly is never saved, so it cannot load.
        Dim missing = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("MissingBase"), Emit.AssemblyBuilderAccess.Save)
        Dim baseType As Type = missing.DefineDynamicModule("MissingBase", "MissingBase.dll").DefineType("MissingBase", TypeAttributes.Public).CreateType()
        ' The folder argument makes the Save below write BrokenPlugin.dll next to TestPlugin.dll,
        ' and its BrokenPanel type names the unsaved base.
        Dim broken = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("BrokenPlugin"), Emit.AssemblyBuilderAccess.Save, folder)
        broken.DefineDynamicModule("BrokenPlugin", "BrokenPlugin.dll").DefineType("BrokenPanel", TypeAttributes.Public, baseType).CreateType()
        broken.Save("BrokenPlugin.dll")

        Dim manager As New cPluginManager
        ' Exactly one report is expected, and TestPanel must still be found, so a file that fails
        ' to load does not stop the others.
        Assert.Equal(1, ReportsWhile(Sub() manager.LoadPlugins(folder)))
        Assert.NotNull(manager.GetPluginType("TestPanel"))
    End Sub

    <Fact>
    Public Sub EachPanelGetsAUniqueNameWhileASingletonPaneIsReused()
        Dim manager As New cPluginManager
        manager.LoadPlugins(PluginFolder())
        ' The first panel takes the plain type name; the second is given a numeric suffix, here
        ' TestPanel1.
        Dim first As cPlugin = manager.CreatePlugin(manager.GetPluginType("TestPanel"), Nothing)
        Dim second As cPlugin = manager.CreatePlugin(manager.GetPluginType("TestPanel"), Nothing)
        Assert.Equal("TestPanel1", second.Name)
        Assert.NotSame(first.Instance, second.Instance)

        ' A different container is passed on the second call, yet the same cPlugin comes back.
        Dim pane As cPlugin = manager.CreatePlugin(manager.GetPluginType("TestSingletonPane"), New Panel)
        Assert.Same(pane, manager.CreatePlugin(manager.GetPluginType("TestSingletonPane"), New Panel))
        ' The reused pane's messages still reach the host once.
        Dim messages As Integer = 0
        ' A count of 1 shows that reusing the pane did not add a second event hookup.
        AddHandler manager.EventToHost, Sub(p, e) messages += 1
        CType(pane.Instance, TestSingletonPane).RaiseTestEvent()
        Assert.Equal(1, messages)
    End Sub

    <Fact>
    Public Sub APluginFileWithAnUpperCaseExtensionIsLoaded()
        Dim folder As String = PluginFolder()
        File.Move(Path.Combine(folder, "TestPlugin.dll"), Path.Combine(folder, "TestPlugin.DLL"))
        Dim manager As New cPluginManager
        manager.LoadPlugins(folder)
        Assert.NotNull(manager.GetPluginType("TestPanel"))
    End Sub

End Class
