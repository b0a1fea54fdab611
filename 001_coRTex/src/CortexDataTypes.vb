' Types of the CortexDataTypes namespace that MainForm imports.
Namespace Global.CortexDataTypes

    ''' <summary>
    ''' ComposerControl.SetMode's modes: 1 is the composer beside the other post-processing tools,
    ''' with its authoring panel (UpdatePostTabs sets it); 2 is the presentation view
    ''' (UpdatePresTabs sets it).
    ''' </summary>
    Public Enum Composer_Modes
        Cortex = 1
    End Enum

End Namespace
