''' <summary>
''' Holds the unit choice for showing weights and heights and converts between stored metric values
''' and display text. SetViewingUnitsMetric picks the multipliers that both conversion functions
''' share, so it needs to run before values are shown or read back. ConvertDoubleToDisplayText
''' multiplies and formats, and ConvertDisplayTextToDouble divides to undo that.
''' </summary>
Module MetricViewPrefs
    ''' <summary>
    ''' Multipliers from metric to the display unit; both stay 1.0 while metric viewing is on, so
    ''' conversions leave values unchanged.
    ''' </summary>
    Private fWeightConvert As Double = 1.0
    Private fHeightConvert As Double = 1.0
    Private bViewPrefsMetric As Boolean = True

    Public Sub SetViewingUnitsMetric(ByVal bMetric As Boolean)
        bViewPrefsMetric = bMetric
        If bViewPrefsMetric = False Then
            'Here's what you multiply the metric value by to convert to Imperial
            fWeightConvert = 2.20462262   'KG to lb  conversion
            fHeightConvert = 0.393700787  'CM to in  conversion
        Else
            fWeightConvert = 1.0
            fHeightConvert = 1.0
        End If
    End Sub

    Public Function GetViewingUnitsMetric() As Boolean
        Return bViewPrefsMetric
    End Function

   'Constants tell us whether to use the Height or Weight multipliers:
    Public Const CONVERT_WEIGHT As Integer = 1
    Public Const CONVERT_HEIGHT As Integer = 2

    '**************************************************************************************************
    Public Function ConvertDoubleToDisplayText(ByVal dInput As Double, ByVal iType As Integer, Optional ByVal iSigFigs As Integer = 2) As String
        Dim sReturnValue As String = ""
        Dim sFormatMe As String = "{0:0"
        ' These zeros set the decimal places in the format; a negative iSigFigs makes New String
        ' throw here, before the Try.
        Dim sSigFigString As String = New String("0", iSigFigs)
        Dim fConvertMe As Double = 1
        Try
            ' An iType that matches neither constant keeps the multiplier at 1, so the value
            ' passes through unconverted.
            Select Case iType
                Case CONVERT_WEIGHT
                    fConvertMe = fWeightConvert
                Case CONVERT_HEIGHT
                    fConvertMe = fHeightConvert
            End Select
            If iSigFigs > 0 Then sFormatMe &= "." & sSigFigString 'Add sigfig digits
            sFormatMe &= "}"
            ' Example: 70 kg in Imperial view with two places gives 70 * 2.20462262 = 154.3235834,
            ' which rounds to 154.32 and formats with {0:0.00} as "154.32"; ToEven sends exact
            ' halves to the even digit.
            sReturnValue = String.Format(sFormatMe, Math.Round(dInput * fConvertMe, iSigFigs, MidpointRounding.ToEven))
        Catch ex As Exception
            MessageBox.Show("ConvertDoubleToDisplayText = " & ex.ToString)
        End Try
        Return sReturnValue
    End Function

    '**************************************************************************************************
    Public Function ConvertDisplayTextToDouble(ByVal sInput As String, ByVal iType As Integer, Optional ByVal iSigFigs As Integer = 2) As Double
        Dim dReturnValue As Double = 0
        Dim fConvertMe As Double = 1
        Try
            Select Case iType
                Case CONVERT_WEIGHT
                    fConvertMe = fWeightConvert
                Case CONVERT_HEIGHT
                    fConvertMe = fHeightConvert
            End Select
            ' Dividing reverses the display multiplier, so "154.32" lb gives about 69.998 and
            ' rounds to 70.00 kg; non-numeric text makes CDbl throw, a message is shown and 0 is
            ' returned.
            dReturnValue = Math.Round(CDbl(sInput) / fConvertMe, iSigFigs, MidpointRounding.ToEven)
        Catch ex As Exception
            MessageBox.Show("ConvertDoubleToDisplayText = " & ex.ToString)
        End Try
        Return dReturnValue
    End Function

End Module
