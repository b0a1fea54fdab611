Namespace Cortex_Types
    ''' <summary>
    ''' The serial settings and lens-encoder protocols EncoderClasses.vb passes to the engine's
    ''' Encoder calls. Stop bits and parity take the serial port's usual numbers.
    ''' </summary>
    Module Cortex_Types

        ''' <summary>
        ''' 0 stands for no known protocol (ProtocolDef leaves an unknown name at 0).
        ''' </summary>
        Public Enum COR_ENCODER_PROTOCOL
            TP4MM = 1
            TP6
            RADAMEC_D1
            VINTEN
            FUJINON
            CANON_E_S
            MO_SYS
        End Enum

        Public Enum STOP_BITS
            ONE_STOP_BIT = 0
            ONE_POINT_FIVE_STOP_BITS = 1
            TWO_STOP_BITS = 2
        End Enum

        Public Enum PARITY
            NO_PARITY = 0
            ODD_PARITY = 1
            EVEN_PARITY = 2
        End Enum

    End Module
End Namespace
