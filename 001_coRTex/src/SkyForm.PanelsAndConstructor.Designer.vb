Partial Class SkyForm
    Inherits SmartForm

    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarPanelAutoRun As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelSpacer As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Msg As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImageListTree As System.Windows.Forms.ImageList
    Private WithEvents ToolMarMain_ClearOutput As ToolStripButton
    Friend WithEvents btnSetNetworkLocation As ToolStripButton
    Friend WithEvents SaveHelp_Button As System.Windows.Forms.Button

    Private WithEvents PanelMiddle As System.Windows.Forms.Panel
    Private WithEvents SplitMiddleBottom As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents PanelMiddleBottom As System.Windows.Forms.Panel
    Private WithEvents PanelMiddleTop As System.Windows.Forms.Panel
    Private WithEvents PanelRight As System.Windows.Forms.Panel
    Private WithEvents SplitRight As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents SplitLeft As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents PanelLeft As System.Windows.Forms.TableLayoutPanel
    Private WithEvents tsLocal As System.Windows.Forms.ToolStrip
    Private WithEvents PanelLocalSky As System.Windows.Forms.TableLayoutPanel
    Private WithEvents PanelGlobalSky As System.Windows.Forms.TableLayoutPanel
    Private WithEvents PanelNetworkSky As System.Windows.Forms.TableLayoutPanel
    Private WithEvents tsGlobal As System.Windows.Forms.ToolStrip
    Private WithEvents tsNetwork As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuShowLocal As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowGlobal As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowMy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_DocumentTabs As DevComponents.DotNetBar.TabControl
    Private WithEvents ToolBarMain_PrintScript As System.Windows.Forms.ToolStripButton
    Private WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents TabItem1 As DevComponents.DotNetBar.TabItem

    Public Sub New()
        ' Mono's VBCodeProvider runs the compiler vbnc from PATH: the program's folder holds it.
        Environment.SetEnvironmentVariable("PATH", My.Application.Info.DirectoryPath & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        m_objScriptCtl = New SkyScript("VisualBasic")
        m_StoredObjects_Live = New System.Collections.Hashtable()
        m_StoredObjects_Post = New System.Collections.Hashtable()
        m_objEVaRT = New coRTex.Sky.swCortex()
        m_objSkyHelper = New coRTex.Sky.SkyHelper()
        m_Buttons = New System.Collections.ArrayList()
        m_SkyPopup = New ScriptPopup()
        m_bRunningTheScript = False
        m_bDoSort = True
        m_strSkyFunctionDocFile = ""
        m_DragEntered = False
        NodeMasters = New NodeMaster() { _
            New NodeMaster("General Functions", "sw", SearchCondition.NOWHERE), _
            New NodeMaster("Calibration Functions", "swcalibrat", SearchCondition.START_OF_NAME), _
            New NodeMaster("Camera Functions", "swcamera", SearchCondition.START_OF_NAME), _
            New NodeMaster("Analog Functions", "swAnalog", SearchCondition.START_OF_NAME), _
            New NodeMaster("Context Functions", "swcontext", SearchCondition.START_OF_NAME), _
            New NodeMaster("Graphing Functions", "swusergraph", SearchCondition.START_OF_NAME), _
            New NodeMaster("Graphing Functions", "swgetdata_", SearchCondition.START_OF_NAME), _
            New NodeMaster("Graphing Functions", "swgetperson", SearchCondition.START_OF_NAME), _
            New NodeMaster("Load and Save Functions", "swcapture", SearchCondition.START_OF_NAME), _
            New NodeMaster("Load and Save Functions", "swproject", SearchCondition.START_OF_NAME), _
            New NodeMaster("Load and Save Functions", "save_", SearchCondition.ANYWHERE), _
            New NodeMaster("Loaded Tracks Functions", "swloadedtracks", SearchCondition.START_OF_NAME), _
            New NodeMaster("Main Display Functions", "swmaindisplay", SearchCondition.START_OF_NAME), _
            New NodeMaster("Marker Functions", "swmarker", SearchCondition.START_OF_NAME), _
            New NodeMaster("Model Functions", "swmodel", SearchCondition.START_OF_NAME), _
            New NodeMaster("Output Functions", "swoutput", SearchCondition.START_OF_NAME), _
            New NodeMaster("Post Process Functions", "swpost", SearchCondition.START_OF_NAME), _
            New NodeMaster("Skeleton Functions", "swskeleton", SearchCondition.START_OF_NAME), _
            New NodeMaster("Segro Functions", "swsegro", SearchCondition.START_OF_NAME), _
            New NodeMaster("Solver Functions", "swsolver", SearchCondition.START_OF_NAME), _
            New NodeMaster("Motion Composer Functions", "swComposer", SearchCondition.START_OF_NAME), _
            New NodeMaster("Relative Folder Functions", "swRelativeFolder", SearchCondition.START_OF_NAME), _
            New NodeMaster("Event Functions", "swEvent", SearchCondition.START_OF_NAME), _
            New NodeMaster("Tracking Settings", "swTrackControl", SearchCondition.START_OF_NAME), _
            New NodeMaster("Statistics Calculations", "swStats", SearchCondition.START_OF_NAME)}
        Try
            InitializeComponent()
            Me.Text = My.Resources.strSkyScriptingInterface
            ToolBarMain_CopyPerProject.Text = My.Resources.strCopyPerProject
            ToolBarMain_CopyPerProject.ToolTipText = My.Resources.strCopySkyScriptsFromUserFiles
            ToolBarMain_NewScript.Text = My.Resources.strNew
            ToolBarMain_NewScript.ToolTipText = My.Resources.strNewScript
            ToolBarMain_OpenScript.Text = My.Resources.strOpen
            ToolBarMain_OpenScript.ToolTipText = My.Resources.strOpenASkyFileAndLoadTheScript
            ToolBarMain_SaveScript.Text = My.Resources.strSave
            ToolBarMain_SaveScript.ToolTipText = My.Resources.strSaveScript
            ToolBarMain_SaveScriptAs.Text = My.Resources.strSaveAs
            ToolBarMain_SaveScriptAs.ToolTipText = My.Resources.strSaveScriptAs
            ToolBarMain_PrintScript.Text = My.Resources.strPrint
            ToolBarMain_PrintScript.ToolTipText = My.Resources.strPrint
            ToolBarMain_Run.Text = My.Resources.strRun
            ToolBarMain_Run.ToolTipText = My.Resources.strRunScript
            ToolBarMain_Cancel.Text = My.Resources.strCancel
            ToolBarMain_Cancel.ToolTipText = My.Resources.strCancelRunningScript
            ToolBarMain_Options.Text = My.Resources.strOptions
            ToolBarMain_Options.ToolTipText = My.Resources.strSkyOptions
            ToolBarMain_Help.Text = My.Resources.strHelp
            ToolBarMain_Help.ToolTipText = My.Resources.strSkyInfo
            ToolMarMain_ClearOutput.Text = My.Resources.strClearOutput
            ToolMarMain_ClearOutput.ToolTipText = My.Resources.strClearOutput
            tsLblLocalSkyScripts.Text = My.Resources.strLocalSkyScripts
            tsLblGlobal.Text = My.Resources.strGlobalSkyScripts
            tsLblNetwork.Text = My.Resources.strMySkyScripts
            lblSkyFunctions.Text = My.Resources.strSkyFunctions
            btnSetNetworkLocation.Text = My.Resources.strSetLocation
            OneTouchExecutionToolStripMenuItem.Text = My.Resources.strOneTouchAutoRun
            mnuShowLocal.Text = My.Resources.strShowLocalSkyScripts
            mnuShowGlobal.Text = My.Resources.strShowGlobalSkyScripts
            mnuShowMy.Text = My.Resources.strShowMySkyScripts
        Catch ex As Exception
            GlobalScope.MsgBox("SKY: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
End Class
