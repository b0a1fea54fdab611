Partial Friend Class SkyScript

    ''' <summary>
    ''' Sets up an empty script: the Visual Basic compiler, and the class SkyNamespace.SkyClass
    ''' that the script's code, its entry point and CreateObjects are compiled into.
    ''' </summary>
    Private Sub Initialize(ByVal sLanguage As String)
        Language = sLanguage
        SkyProvider = New Microsoft.VisualBasic.VBCodeProvider
        SkyCodeCompileUnit = New CodeDom.CodeCompileUnit
        SkyNamespace = New CodeDom.CodeNamespace("SkyNamespace")
        SkyCodeTypeDeclaration = New CodeDom.CodeTypeDeclaration("SkyClass")
        SkyCodeTypeDeclaration.TypeAttributes = Reflection.TypeAttributes.Public
        ConfigureCodeStructure()
    End Sub

End Class
