' Resource keys and a property-grid object for the main marker set model. Most properties pass
' straight through to EVaRT_dll_Declarations getters and setters. The solver settings are
' different: they are read from m_CalciumInfo, which only GetValues fills, and their setters write
' both that cache and the library. GetValues also reads the skeleton type and the skin
' transparency text, then calls UpdatePropertyOrder. That method chooses which properties are
' listed from skeleton type, program mode and licensing, and hands this object to the main form's
' gridMMS. Call GetValues before relying on solver or transparency values, since until then they
' hold only their initial defaults.
Option Compare Text

Imports System.Text
Imports Microsoft.VisualBasic.CompilerServices

''' <summary>
''' Keys handed to the localizer attributes on the properties below. NoModelLoaded is also returned
''' as-is by Name when no model name is available.
''' </summary>
Public Class MainMarkerSetDefResourceStrings
    Public Const ModelCategory As String = "strModel"
    Public Const SkeletonBuilderCategory As String = "strSkeletonBuilderSettings"
    Public Const CalciumCategory As String = "strCalciumSettings"
    Public Const SkinCategory As String = "strSkinSettings"
    Public Const NoModelLoaded As String = "strEmpty"
    Public Const SkeletonOptionName As String = "strSkeletonOption"
    Public Const SkeletonOptionDescription As String = "strHTROutputOption"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strTheMarkerSetsAliasName"
    Public Const FileDisplayName As String = "strFile"
    Public Const FileDescription As String = "strMarkerSetFilename"
    Public Const SkeletonEngineDisplayName As String = "strSkeletonEngine"
    Public Const SkeletonEngineDescription As String = "strSkeletonEngineBeingUsed"
    Public Const GPUAnimDisplayName As String = "strGPUAnim"
    Public Const GPUAnimDescription As String = "strIndicatesIfTheSkinAnimationsAreDoneInGPU"
    Public Const RotationOrderDisplayName As String = "strRotationSpaceOrder"
    Public Const RotationOrderDescription As String = "strEulerAngleDecompositionForSegments"
    Public Const BoneAxisDisplayName As String = "strBoneAxis"
    Public Const BoneAxisDescription As String = "strLongAxisOfTheSegments"
    Public Const FillGapsDisplayName As String = "strFillGaps"
    Public Const FillGapsDescription As String = "strFillGapsInTheSKB"
    Public Const GlobalScaleDisplayName As String = "strGlobalScale"
    Public Const GlobalScaleDescription As String = "strModelGlobalScale"
    Public Const MatrixMethodDisplayName As String = "strMatrixMethod"
    Public Const MatrixMethodDescription As String = "strMatrixMethodUsedToSolveTheSkeleton"
    Public Const UseJointLiimitsDisplayName As String = "strUseJointLimits"
    Public Const UseJointLimitsDescription As String = "strEnableDisableUseOfJointLimits"
    Public Const UseFootContactConstraintsDisplayName As String = "strUseFootContactConstraints"
    Public Const UseFootContactConstraintsDescription As String = "strEnableDisableUseOfFootContactConstraints"
    Public Const RenderWCalcDisplayName As String = "strRenderWCalc"
    Public Const RenderWCalcDescription As String = "strEnableDisablerenderingOfTheCalciumModelWhileCalc"
    Public Const SkinFileDisplayName As String = "strSkinFile"
    Public Const SkinFileDescription As String = "strSkinFileName"
    Public Const SkinTransparencyDisplayName As String = "strSkinTransparencyPerc"
    Public Const SkinTransparencyDescription As String = "strEnablesSeeingTheSkeletonInsideTheSkin"
    Public Const ScaleToDataDisplayName As String = "strScaleToData"
    Public Const UseInverseScaleDisplayName As String = "strUseInverseScale"
End Class
''' <summary>
''' Implements RenameableDef so that EditableName gives a writable name beside the read-only Name
''' override.
''' </summary>
Friend Class MainMarkerSetDef
    Inherits Def
    Implements RenameableDef

    '############################################################################################
    '--------------------------------------------------------------------------------------------
    Public Enum eRotationOrder
        ''' <summary>
        ''' These numbers are sent unchanged to Model_SetSkeletonAngleOrder by the RotationOrder
        ''' setter, so the values themselves carry meaning to the library and must not be
        ''' renumbered.
        ''' </summary>
        ZYX = 1
        XYZ = 2
        YXZ = 3
        YZX = 4
        ZXY = 5
        XZY = 6
    End Enum

    Public Enum eAxis
        ''' <summary>
        ''' X, Y and Z are 0 to 2 and NONE is -1. These are the same integers that BoneAxis reads
        ''' from and writes to the library.
        ''' </summary>
        NONE = -1
        X = 0
        Y = 1
        Z = 2
    End Enum

    ''' <summary>
    ''' Returns each member's own underlying number. Any integer cast to the enum outside 1 to 6
    ''' falls to Case Else, which returns 1, the ZYX value.
    ''' </summary>
    Public Function ERotationOrderToInteger(ByVal Order As MainMarkerSetDef.eRotationOrder) As Integer

        Select Case Order
            Case eRotationOrder.ZYX : Return 1
            Case eRotationOrder.XYZ : Return 2
            Case eRotationOrder.YXZ : Return 3
            Case eRotationOrder.YZX : Return 4
            Case eRotationOrder.ZXY : Return 5
            Case eRotationOrder.XZY : Return 6
            Case Else : Return eRotationOrder.ZYX
        End Select
    End Function

    ''' <summary>
    ''' The inverse of ERotationOrderToInteger: 1 to 6 map back to the members, and anything else,
    ''' such as 0 or 7, falls back to ZYX.
    ''' </summary>
    Public Function IntegerToRotationOrder(iOrder As Integer) As MainMarkerSetDef.eRotationOrder
        'WARNING: THE VALUES MUST MATCH UP WITH RC_SKELBUILDER_ANGLE_ORDER in ObjectTypes.h
        Select Case iOrder
            Case 1 : Return eRotationOrder.ZYX
            Case 2 : Return eRotationOrder.XYZ
            Case 3 : Return eRotationOrder.YXZ
            Case 4 : Return eRotationOrder.YZX
            Case 5 : Return eRotationOrder.ZXY
            Case 6 : Return eRotationOrder.XZY
            Case Else : Return eRotationOrder.ZYX
        End Select
    End Function

    '############################################################################################
    Private m_iSkeletonType As Integer
    ''' <summary>
    ''' Local copy of the fill-gaps flag. GetValues does not reload it, so FillGaps shows the last
    ''' value set through this object.
    ''' </summary>
    Private m_bSkBFillGaps As Boolean

    ''' <summary>
    ''' Cache of solver settings filled by Solver_GetModelInfo in GetValues. The solver property
    ''' getters read only this cache and never query the library.
    ''' </summary>
    Private m_CalciumInfo As DataTypes.SolverModelInfo
    ''' <summary>
    ''' Holds the last fraction in the 0 to 1 range that SkinTransparencyStr sent to the library.
    ''' m_strSkinTransparency holds the text the grid shows.
    ''' </summary>
    Private m_fSkinTransparency As Single
    Private m_strSkinTransparency As String

    'Please add constructors of this class as needed.
    Sub New()
        'Init the local settings list
        m_iSkeletonType = 0
        m_bSkBFillGaps = False
        m_CalciumInfo = Nothing

        ' Builds an initial order with skeleton type 0. That lists only the general and skin
        ' properties until GetValues reads the real type.
        UpdatePropertyOrder()

    End Sub

    ''' <summary>
    ''' Rebuilds the list of property names and their display order. It must run again whenever the
    ''' skeleton type, program mode or licence may have changed, because each of them decides which
    ''' entries appear.
    ''' </summary>
    Sub UpdatePropertyOrder()
        Dim lstProps As New List(Of String)

        ' NameOf yields each property's name as a string, so renaming a property keeps this list
        ' in step. The two foot-contact threshold entries are plain literals and must be edited by
        ' hand.
        lstProps.Add(NameOf(EditableName))
        lstProps.Add(NameOf(MainMarkerSetDef.File))

        lstProps.Add(NameOf(SkeletonEngine))
        ' SkeletonOption only does something in post-processing mode, so it is listed only there.
        If (GlobalScope.g_ProgramMode = GlobalScope.POSTPROCESSMODE) Then lstProps.Add(NameOf(SkeletonOption))

        lstProps.Add(NameOf(RotationOrder))
        lstProps.Add(NameOf(BoneAxis))
        lstProps.Add(NameOf(SkinFileName))
        lstProps.Add(NameOf(SkinTransparencyStr))
        lstProps.Add(NameOf(SkinScaleToData))
        lstProps.Add(NameOf(SkinUseInverseScale))
        lstProps.Add(NameOf(SkinUsingGPU))

        ' Fill-gaps is listed only for skeleton types 1 and 5.
        If m_iSkeletonType = 1 OrElse m_iSkeletonType = 5 Then
            lstProps.Add(NameOf(FillGaps))
        End If

        ' Types 2, 3 and 5 get the solver section. Editable entries need a Calcium licence and a
        ' type other than 3. For example, type 3 with a licence still gets the ReadOnly_ variants,
        ' and so does type 2 without a licence.
        If (m_iSkeletonType = 5 OrElse m_iSkeletonType = 2) OrElse m_iSkeletonType = 3 Then
            If IsCalciumLicensed() AndAlso m_iSkeletonType <> 3 Then
                lstProps.Add(NameOf(Units))
                lstProps.Add(NameOf(GlobalScale))
                lstProps.Add(NameOf(MatrixMethod))
                lstProps.Add(NameOf(Accuracy))
                lstProps.Add(NameOf(JointLimits))
                lstProps.Add(NameOf(UseFootContact))
                lstProps.Add("FootContactThreshold")
            Else
                ' because the properties are still visible to the user we need to add read only copies of these properties
                lstProps.Add(NameOf(ReadOnly_Units))
                lstProps.Add(NameOf(ReadOnly_GlobalScale))
                lstProps.Add(NameOf(ReadOnly_MatrixMethod))
                lstProps.Add(NameOf(ReadOnly_Accuracy))
                lstProps.Add(NameOf(ReadOnly_JointLimits))
                lstProps.Add(NameOf(ReadOnly_UseFootContact))
                lstProps.Add("ReadOnly_FootContactThreshold")
            End If
            ' RenderDuringCalc stays editable in both branches, unlike the other solver entries.
            lstProps.Add(NameOf(RenderDuringCalc))
        End If
        ' The order is set before this object is handed to gridMMS, so the main form's grid picks
        ' up the new order when it takes the object.
        SetPropertyOrder(lstProps.ToArray)
        coRTex.MainForm.ctlCaptureOutline.gridMMS.SelectedObject = Me
    End Sub

    Public Overrides ReadOnly Property TypeId As Integer
        Get
            Return EditorTypes.MainMarkerSetDef
        End Get
    End Property

    ''' <summary>
    ''' Refreshes cached state from the library and then rebuilds the property order. The order must
    ''' come last because it depends on the skeleton type read here.
    ''' </summary>
    Public Overrides Sub GetValues()
        Me.m_iSkeletonType = EVaRT_dll_Declarations.Model_GetSkeletonType()
        ' Fills the cache that Units, GlobalScale, MatrixMethod, Accuracy, JointLimits and
        ' UseFootContact read from.
        EVaRT_dll_Declarations.Solver_GetModelInfo(Me.m_CalciumInfo)

        ' The library value is treated as a 0 to 1 fraction and scaled to percent. For example,
        ' 0.25 becomes 25 and the stored text becomes "25%".
        Dim fSkinTransparency As Single = EVaRT_dll_Declarations.Model_GetSkinTransparency * 100.0!
        Me.m_strSkinTransparency = fSkinTransparency & "%"

        UpdatePropertyOrder()

    End Sub

    Public Overrides Property Selected As Boolean
        Get
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

#Region "Sortable Props"

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Overrides ReadOnly Property Name As String
        Get
            ' Model_GetName fills the m_sbNameSpace buffer. A zero result returns the
            ' NoModelLoaded key string itself rather than the buffer.
            Dim result As Integer = EVaRT_dll_Declarations.Model_GetName(m_sbNameSpace)
            If result = 0 Then
                Return MainMarkerSetDefResourceStrings.NoModelLoaded
            Else

                Return m_sbNameSpace.ToString
            End If

        End Get
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Overridable Property EditableName As String Implements RenameableDef.EditableName
        Get
            ' Shows the same text as Name, so the grid's editable and read-only names always
            ' agree.
            Return Name
        End Get
        Set(value As String)
            ' FilenameIsValid returns Nothing for an acceptable name and otherwise an error text.
            ' On error the text is shown in a message box and the model keeps its old name.
            Dim err = FilenameIsValid(value)
            If err Is Nothing Then
                EVaRT_dll_Declarations.Model_SetName(value)
            Else
                MsgBox("Invalid name entered: " & vbCrLf & err)
            End If
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.FileDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.FileDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public ReadOnly Property File As String
        Get

            'Define where the file will be saved
            Dim id As Integer = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

            ' -1 means there is no main marker set, which is shown as an empty file entry.
            If (id = -1) Then Return ""

            ' One MAX_PATH-sized buffer is reused three times: it first receives the full path,
            ' then the path with symbols inserted, then the relative form that is returned.
            Dim buff As StringBuilder = New StringBuilder(MAX_PATH)

            EVaRT_dll_Declarations.Orion_GetMarkerSetFileName(CONTEXT_THIS, id, buff)
            Dim mscFullFilename = buff.ToString

            'TURN IT INTO A RELATIVE FILENAME
            EVaRT_dll_Declarations.Filename_InsertPathSymbols(mscFullFilename, buff)

            'MAKE RELATIVE
            EVaRT_dll_Declarations.Filename_MakeRelative(buff)

            Return buff.ToString
        End Get
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.SkeletonEngineDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.SkeletonEngineDescription),
     System.ComponentModel.TypeConverter(GetType(SkeletonTypeConverter)),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Property SkeletonEngine As Integer
        Get
            ' Read live from the library on every get, unlike m_iSkeletonType, which changes only
            ' in GetValues.
            Return EVaRT_dll_Declarations.Model_GetSkeletonType()
        End Get
        Set(value As Integer)
            ' The property order is not rebuilt here, so the listed properties follow the new
            ' engine type only after the next GetValues.
            EVaRT_dll_Declarations.Model_SetSkeletonType(value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.SkeletonOptionName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.SkeletonOptionDescription),
     System.ComponentModel.TypeConverter(GetType(SkeletonOptionTypeConverter)),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Property SkeletonOption As Integer
        Get

            ' Outside post-processing mode the grid sees -1.
            If (g_ProgramMode = POSTPROCESSMODE) Then

                Return EVaRT_dll_Declarations.Post_SaveHtr_GetBasePositionOption

            Else

                Return -1

            End If

        End Get
        Set(value As Integer)

            ' In post-processing mode, setting this value also exports. It records the
            ' base-position option and saves an HTR file for the main marker set, provided a file
            ' name is produced.
            If (g_ProgramMode = POSTPROCESSMODE) Then

                Try

                    ' Values 0 to 3 select four export variants. Only value 3 (bBoth) is passed on
                    ' to Post_SaveHtr; value 2 is the only one that needs a Calcium skeleton.
                    Dim bHTPOnly = (value = 0)
                    Dim bCalciumOnly = (value = 1)
                    Dim bCalciumSkeleton = (value = 2)
                    Dim bBoth = (value = 3)

                    Dim strHTRFile As String = ""

                    Dim iMainMarkerSetId As Integer = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0)

                    ' When the marker set has no skeleton data, every value except 3 stops here.
                    ' For example, 0, 1 or 2 show the message, while 3 passes Not bBoth OrElse
                    ' bHTPOnly as False and goes on.
                    If (EVaRT_dll_Declarations.Orion_Post_MarkerSetHasSkeletonData(iMainMarkerSetId) = 0) AndAlso (Not bBoth OrElse bHTPOnly) Then
                        MsgBox("No skeleton data to export")
                        Exit Property
                    End If

                    ' A Calcium model pose skeleton (value 2) is refused when the current skeleton
                    ' is not Calcium.
                    If (EVaRT_dll_Declarations.Skeleton_IsCalcium() = 0 AndAlso bCalciumSkeleton) Then
                        MsgBox("Can not export Calcium Model Pose Skeleton for a non-Calcium skeleton.")
                        Exit Property
                    End If

                    ' The second argument True is passed as is to the file-name builder. The
                    ' result decides whether any export happens.
                    strHTRFile = BuildMainMarkerSetExportDataFileName("htr", True)

                    ' An empty or Nothing name skips the save without any message.
                    If Not String.IsNullOrEmpty(strHTRFile) Then
                        ' the method throws an exception in some cases
                        EVaRT_dll_Declarations.Post_SaveHtr_SetBasePositionOption(value)
                        ' The HTR rotation order is taken from the model's current angle order
                        ' each time, so it always matches RotationOrder.
                        EVaRT_dll_Declarations.Post_SaveHtr_SetRotationOrder(EVaRT_dll_Declarations.Model_GetSkeletonAngleOrder)
                        EVaRT_dll_Declarations.Post_SaveHtr(strHTRFile, bBoth)
                    End If

                Catch ex As Exception
                    ' Any exception in the export path is reported through InternalError instead
                    ' of reaching the property grid.
                    MainForm.InternalError("Exception in markerset skeleton option: " & ex.ToString)
                End Try

            End If

        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.GPUAnimDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.GPUAnimDescription),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter)),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public ReadOnly Property UsingGPU As Boolean
        Get
            Return EVaRT_dll_Declarations.ModelControl_GetSkinUsingGPU()
        End Get
    End Property

    '===========================================================================================
    ' SKELETON 
#Region "EditorSkeletonSettings.vb"

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.RotationOrderDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.RotationOrderDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Overridable Property RotationOrder As eRotationOrder
        Get

            Dim eOrder = EVaRT_dll_Declarations.Model_GetSkeletonAngleOrder
            Select Case eOrder
                ' -------------------------------------
                ' THE CASES DON'T CATCH THE ORDERS CORRECTLY IN ORDER TO PASS THE CORRECT ROT ORDER TO SFW, EULERS AND VIRTUAL ACTOR :(
                ' -------------------------------------
                Case 1 : Return eRotationOrder.ZYX
                Case 2 : Return eRotationOrder.XYZ
                Case 3 : Return eRotationOrder.YXZ
                Case 4 : Return eRotationOrder.YZX
                Case 5 : Return eRotationOrder.ZXY
                Case 6 : Return eRotationOrder.XZY
                Case Else : Return eRotationOrder.ZYX
            End Select
        End Get
        Set(value As eRotationOrder)
            If Not IsNothing(value) Then
                ' The enum's number goes straight to the library. For example, XYZ sends 2 and ZYX
                ' sends 1.
                EVaRT_dll_Declarations.Model_SetSkeletonAngleOrder(value)
            End If
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.BoneAxisDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.BoneAxisDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.ModelCategory)>
    Public Property BoneAxis As eAxis
        Get
            ' -1 to 2 map directly to members. Any other integer from the library is shown as Z.
            Dim iAxis As Integer = EVaRT_dll_Declarations.Model_GetSkeletonBoneAxis
            Select Case iAxis
                Case -1 : Return MainMarkerSetDef.eAxis.NONE
                Case 0 : Return MainMarkerSetDef.eAxis.X
                Case 1 : Return MainMarkerSetDef.eAxis.Y
                Case 2 : Return MainMarkerSetDef.eAxis.Z
                Case Else : Return MainMarkerSetDef.eAxis.Z
            End Select
        End Get
        Set(value As eAxis)
            If Not IsNothing(value) Then
                ' After the axis changes, the capture outline is refreshed, and so is the mass
                ' model editor when it is visible, so both reflect the new axis.
                EVaRT_dll_Declarations.Model_SetSkeletonBoneAxis(value)
                MainForm.ctlCaptureOutline.RefreshMe()

                If (MassModelEditor.Visible) Then MassModelEditor.RefreshMe()
            End If
        End Set
    End Property
#End Region 'EditorSkeletonSettings.vb

#Region "EditorSkeletonBuilderSettings.vb"

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.FillGapsDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.FillGapsDescription),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter)),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkeletonBuilderCategory)>
    Public Property FillGaps As Boolean
        Get
            Return m_bSkBFillGaps
        End Get
        Set(value As Boolean)
            ' The cache is written before the library call, so the grid shows the new value even
            ' though GetValues never reloads it.
            m_bSkBFillGaps = value
            EVaRT_dll_Declarations.Skeleton_SetFillInTheGaps(value)
        End Set
    End Property

#End Region 'EditorSkeletonBuilderSettings.vb

#Region "EditorSolverSettings.vb"
    'GENERAL SOLVER SETTINGS
    <CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(UnitsConverter))>
    Public Property Units As String
        Get
            Return m_CalciumInfo.units
        End Get
        Set(value As String)
            ' The new text is right-padded with spaces to the cached field's current length before
            ' being stored as characters. For example, "mm" in a length-8 field becomes "mm" plus
            ' six spaces. Text longer than the field keeps its full length.
            m_CalciumInfo.units = value.PadRight(m_CalciumInfo.units.Length).ToCharArray
            EVaRT_dll_Declarations.Solver_ChangeUnits(value)
        End Set
    End Property


    <CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
      System.ComponentModel.TypeConverter(GetType(UnitsConverter))>
    Public ReadOnly Property ReadOnly_Units As String
        Get
            ' Each ReadOnly_ property only forwards to its editable twin's getter, so both show
            ' the same cached value. Lacking a setter is what makes the grid show it read-only.
            Return Units
        End Get
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.GlobalScaleDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.GlobalScaleDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory)>
    Public Property GlobalScale As Double
        Get
            Return m_CalciumInfo.GlobalScale
        End Get
        Set(value As Double)
            ' This setter, like those for MatrixMethod, Accuracy, JointLimits and UseFootContact,
            ' stores into m_CalciumInfo first and then sends the same value to the library. That
            ' keeps the cache in step without another GetValues.
            m_CalciumInfo.GlobalScale = value
            EVaRT_dll_Declarations.Solver_ScaleModel(value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.GlobalScaleDisplayName),
    DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.GlobalScaleDescription),
    CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory)>
    Public ReadOnly Property ReadOnly_GlobalScale As Double

        Get
            Return GlobalScale
        End Get

    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.MatrixMethodDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.MatrixMethodDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(MatrixMethodConverter))>
    Public Property MatrixMethod As Integer
        Get
            Return m_CalciumInfo.iMatrixMethod
        End Get
        Set(value As Integer)
            m_CalciumInfo.iMatrixMethod = value
            ' Passes the field just assigned, so the library receives exactly the value now
            ' cached.
            EVaRT_dll_Declarations.Solver_SetMatrixMethod(m_CalciumInfo.iMatrixMethod)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.MatrixMethodDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.MatrixMethodDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(MatrixMethodConverter))>
    Public ReadOnly Property ReadOnly_MatrixMethod As Integer
        Get
            Return MatrixMethod
        End Get
    End Property

    <CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory)>
    Public Property Accuracy As Single
        Get
            Return m_CalciumInfo.dAccuracy
        End Get
        Set(value As Single)
            m_CalciumInfo.dAccuracy = value
            EVaRT_dll_Declarations.Solver_SetAccuracyOption(value)
        End Set
    End Property

    <CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory)>
    Public ReadOnly Property ReadOnly_Accuracy As Single

        Get
            Return Accuracy
        End Get

    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.UseJointLiimitsDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.UseJointLimitsDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public Property JointLimits As Boolean
        Get
            Return m_CalciumInfo.bUseJointLimits
        End Get
        Set(value As Boolean)
            m_CalciumInfo.bUseJointLimits = value
            EVaRT_dll_Declarations.Solver_SetJointLimitsOption(m_CalciumInfo.bUseJointLimits)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.UseJointLiimitsDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.UseJointLimitsDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public ReadOnly Property ReadOnly_JointLimits As Boolean
        Get
            Return JointLimits
        End Get
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.UseFootContactConstraintsDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.UseFootContactConstraintsDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public Property UseFootContact As Boolean
        Get
            Return m_CalciumInfo.bUseFootContactConstraints
        End Get
        Set(value As Boolean)
            m_CalciumInfo.bUseFootContactConstraints = value
            EVaRT_dll_Declarations.Solver_SetFootContactOption(m_CalciumInfo.bUseFootContactConstraints)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.UseFootContactConstraintsDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.UseFootContactConstraintsDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public ReadOnly Property ReadOnly_UseFootContact As Boolean
        Get
            Return UseFootContact
        End Get
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.RenderWCalcDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.RenderWCalcDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.CalciumCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public Property RenderDuringCalc As Boolean
        Get
            ' Unlike the other solver settings, this reads and writes the library directly rather
            ' than the cache.
            Return EVaRT_dll_Declarations.Post_GetRenderCalciumDuringCalc
        End Get
        Set(value As Boolean)
            EVaRT_dll_Declarations.Post_SetRenderCalciumDuringCalc(value)
        End Set
    End Property
#End Region 'EditorSolverSettings.vb

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinFileDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinFileDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinCategory),
     System.ComponentModel.TypeConverter(GetType(SkinTypeConverter))>
    Public Property SkinFileName As String
        Get

            ' One MAX_PATH-sized buffer first receives the skin file path from the model.
            ' Filename_GetName then overwrites it from that path, and that result is what the grid
            ' shows.
            Dim sbFile As New StringBuilder(MAX_PATH)

            EVaRT_dll_Declarations.Model_GetSkinFilename(sbFile)
            EVaRT_dll_Declarations.Filename_GetName(sbFile.ToString, sbFile)

            Return sbFile.ToString

        End Get
        Set(value As String)
            If Not IsNothing(value) Then
                ' The current cursor is saved and the wait cursor shown while
                ' Model_SetSkinFilename runs, then the saved cursor is put back.
                Dim orig As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                EVaRT_dll_Declarations.Model_SetSkinFilename(value)
                Cursor.Current = orig
            End If
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinTransparencyDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinTransparencyDescription),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinCategory),
     System.ComponentModel.DefaultValue("0%")>
    Public Property SkinTransparencyStr As String
        Get
            Return m_strSkinTransparency
        End Get
        Set(value As String)
            'TRYING to see if the value pass the criteria as a number
            If value.Length > 0 AndAlso value(value.Length - 1) = "%"c Then value = value.Substring(0, value.Length - 1)

            Dim TestVal As Single

            Dim blnSuccessful As Boolean = Single.TryParse(value, TestVal)

            ' The range is inclusive: 0 and 100 are accepted, while 150, -5 or text that does not
            ' parse as a number go to the rejection branch.
            If blnSuccessful AndAlso (TestVal >= 0 AndAlso TestVal <= 100.0!) Then

                m_fSkinTransparency = TestVal / 100.0!
                '[0..1]
                EVaRT_dll_Declarations.Model_SetSkinTransparency(m_fSkinTransparency)
                ' Stored without the percent sign, so after an edit the grid shows "40" where
                ' GetValues would have produced "40%".
                m_strSkinTransparency = value
            Else
                ' The message appears only when the rejected text differs from the text already
                ' stored.
                If Not value = m_strSkinTransparency Then
                    MsgBox("Percent Value must be from 0 to 100")
                End If
            End If
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.ScaleToDataDisplayName),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public Property SkinScaleToData As Boolean
        Get
            ' Read live from the library each time, with no local cache, so the grid always
            ' reflects the library's current setting.
            Return EVaRT_dll_Declarations.ModelControl_GetSkinScaleToData
        End Get
        Set(value As Boolean)
            EVaRT_dll_Declarations.ModelControl_SetSkinScaleToData(value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.UseInverseScaleDisplayName),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinCategory),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter))>
    Public Property SkinUseInverseScale As Boolean
        Get
            Return EVaRT_dll_Declarations.ModelControl_GetSkinUseInverseGlobalScale
        End Get
        Set(value As Boolean)
            EVaRT_dll_Declarations.ModelControl_SetSkinUseInverseGlobalScale(value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(MainMarkerSetDefResourceStrings.GPUAnimDisplayName),
     DescriptionAttributeLocalizer(MainMarkerSetDefResourceStrings.GPUAnimDescription),
     System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter)),
     CategoryAttributeLocalizer(MainMarkerSetDefResourceStrings.SkinCategory)>
    Public ReadOnly Property SkinUsingGPU As Boolean
        Get
            ' Read live on each get. This is the entry UpdatePropertyOrder lists under the skin
            ' settings.
            Return EVaRT_dll_Declarations.ModelControl_GetSkinUsingGPU()
        End Get
    End Property

#End Region
End Class
