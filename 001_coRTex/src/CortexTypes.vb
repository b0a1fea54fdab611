' Types of the CortexTypes namespace that DevicesControl.vb and Kite_CalibrationWizard.vb use.
Namespace Global.CortexTypes

    ''' <summary>
    ''' A device's connection state, as DevicesControl colours its node: not connected (red), live
    ''' but not receiving (red), correcting (orange), receiving (green).
    ''' </summary>
    Public Enum ConnectorStates
        CS_NOT_CONNECTED
        CS_NOT_RECEIVING
        CS_CORRECTING
        CS_RECEIVING
    End Enum

    ''' <summary>
    ''' Which calibration T-frame KiteCal_SetTFrameMeasurements gives the measurements of.
    ''' </summary>
    Public Enum CalibrationTFrame
        CALIBRATION_TFRAME_TYPE_LARGE
        CALIBRATION_TFRAME_TYPE_SMALL
    End Enum

End Namespace
