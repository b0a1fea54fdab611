<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class KiteCal_Wizard
    Inherits SmartForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'wizard page#
    Private Const PAGE_KITE_CHOICE As Integer = 0
    ''' <summary>
    ''' With PAGE_KITE_CHOICE = 0 above, the page numbers run contiguously to PAGE_FINISH = 6.
    ''' Inserting a page means renumbering those after it, so any comparison or step by number still
    ''' follows the wizard order.
    ''' </summary>
    Private Const PAGE_INITIAL_SETUP As Integer = 1
    Private Const PAGE_SETUP_TFRAME As Integer = 2
    Private Const PAGE_SETUP_OFFSETS As Integer = 3
    Private Const PAGE_SEL_FOCUS_ZOOM As Integer = 4
    Private Const PAGE_COLLECT As Integer = 5
    Private Const PAGE_FINISH As Integer = 6

    ''' <summary>
    ''' Distinct codes for the calibration choice. NONE is 0, the default of any Integer field, so
    ''' an Integer never assigned one of these reads as no option chosen.
    ''' </summary>
    Private Const KITECAL_OPTION_NONE As Integer = 0
    Private Const KITECAL_OPTION_INITIAL As Integer = 1
    Private Const KITECAL_OPTION_ADDITIONAL_ENTRY As Integer = 2
    Private Const KITECAL_OPTION_KITE_OFFSET As Integer = 3
    Private Const KITECAL_OPTION_STUDIO_OFFSET As Integer = 4
    Private Const KITECAL_OPTION_REFINE_KITE As Integer = 5
    Private Const KITECAL_OPTION_ADJUST_MANUALLY As Integer = 6

    ''' <summary>
    ''' Nothing until an instance is assigned.
    ''' </summary>
    Private m_Diagnostic As LiveStreamDiagnostic
    Private m_KiteCamera As Integer
    Private m_CeilingMS As Integer

    ''' <summary>
    ''' Nothing until a choice is stored; test for Nothing before reading its properties.
    ''' </summary>
    Private m_rbChoiceMade As RadioButton

    'Variables used to pass our save path through to the first CortexStudio form.
    Public Shared bCreated As Boolean
    ''' <summary>
    ''' Also Shared, so a position stored here outlives the form instance that wrote it.
    ''' </summary>
    Public Shared iWindowX As Integer
    Public Shared iWindowY As Integer

    ''' <summary>
    ''' Defaults to False, so a close counts as not coming from the Finish button unless this was
    ''' set to True first.
    ''' </summary>
    Private m_bClosingByFinishButton As Boolean

    ' current page# in our wizard
    Private m_iPage As Integer
    ''' <summary>
    ''' Integer fields start at 0, so m_iPage begins equal to PAGE_KITE_CHOICE and the frame count
    ''' begins at zero until assigned.
    ''' </summary>
    Private m_nFrames As Integer
    ' our average residual error in our calculations
    Private m_fAvgResidual As Single

    ''' <summary>
    ''' Shared fields hold one value for the whole process, not one per form. A value set while one
    ''' wizard is open is still in place when the next one opens.
    ''' </summary>
    Public Shared m_bStationary As Boolean
    Public Shared m_bAutoRecord As Boolean

    ''' <summary>
    ''' A String field is Nothing until assigned, so test for Nothing before using it.
    ''' </summary>
    Private m_StudioCameraToUse As String      ' Camera on studio Computer (Master or Slave camera)

    Private m_EncoderToUsePort As String   'The port to look for the Arduino encoder on.

End Class
