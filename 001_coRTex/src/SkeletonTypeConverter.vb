''' <summary>
''' The skeleton engine is the engine's skeleton type number (Model_GetSkeletonType /
''' Model_SetSkeletonType); it is shown and typed as that number.
''' </summary>
Friend Class SkeletonTypeConverter
    Inherits System.ComponentModel.Int32Converter
End Class
