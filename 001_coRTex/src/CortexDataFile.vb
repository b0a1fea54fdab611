Namespace CortexDataFile

    ''' <summary>
    ''' C3DExportDialog.LabelPrefixOption's values: 0 puts no prefix before the marker labels.
    ''' </summary>
    Public Enum LabelPrefixEnum
        CORTEX_C3D_PREFIX_NONE = 0
    End Enum

End Namespace
