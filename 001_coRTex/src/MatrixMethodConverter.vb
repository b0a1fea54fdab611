''' <summary>
''' The solver's matrix method is the engine's number (Solver_SetMatrixMethod); it is shown and
''' typed as that number.
''' </summary>
Friend Class MatrixMethodConverter
    Inherits System.ComponentModel.Int32Converter
End Class
