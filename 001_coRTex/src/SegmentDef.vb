' Presents one skeleton segment as an object for a property grid: SegmentDef caches the segment's
' markers, rotation offsets, parent and solver data read from the model, and writes each edit
' straight back through the Segro_, Skeleton_ and Solver_ calls. Most editable properties have a
' ReadOnly_ twin that returns the same value, and UpdatePropertyOrder picks which twin is listed
' based on the skeleton type and the SkB and Calcium licences. The cached fields are only
' meaningful after GetValues has run, which is why the constructor and ChangeIndex both call it.
' EllipsisJoint and EllipsisAttachment open separate editor windows from the grid's ellipsis
' buttons. SegmentDefConverter supplies the list of segments, with a global entry for index -1,
' and turns a chosen name back into a SegmentDef.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Text
Imports System.Drawing.Design

''' <summary>
''' The converter gives SegmentDef-typed properties such as ParentSegment a drop-down of every
''' segment in the grid, and maps the picked text back to an instance.
''' </summary>
<TypeConverterAttribute(GetType(SegmentDefConverter))> _
Friend Class SegmentDef
    Inherits Def
    Implements IndexedDef, RenameableDef

    ''' <summary>
    ''' Zero-based segment index in the model; -1 stands for the global entry, and most reads and
    ''' writes are skipped or return the global label for it.
    ''' </summary>
    Private m_Index As Integer

    ''' <summary>
    ''' Each construction immediately queries the model, so every SegmentDef handed out (for example
    ''' by ParentSegment or the converter) holds a fresh snapshot of that segment.
    ''' </summary>
    Public Sub New(ByVal iIndex As Integer)
        m_Index = iIndex
        GetValues()
    End Sub

    ''' <summary>
    ''' Builds the list of property names to show, in display order, and hands it to
    ''' SetPropertyOrder. The strings must match property names of this class exactly, so renaming a
    ''' property means editing this list. Example: type 5 with both licences gives EditableName,
    ''' OneBasedIndex, ParentSegment, the six marker and rotation properties, then the six Calcium
    ''' ones. Type 3 always gets Name, ReadOnly_ParentSegment and the read-only Calcium set,
    ''' whatever the licence. A type that is not 1, 2, 3 or 5 lists only the three general entries.
    ''' </summary>
    Private Sub UpdatePropertyOrder()
        Dim iModelType As Integer = Model_GetSkeletonType()
        Dim oListOfProperties As New List(Of String)

        ' Renaming and reparenting are offered when either licence is present, but never for
        ' skeleton type 3.
        If (IsSkBLicensed() OrElse IsCalciumLicensed()) AndAlso (iModelType <> 3) Then
            oListOfProperties.Add("EditableName")
            oListOfProperties.Add("OneBasedIndex")
            oListOfProperties.Add("ParentSegment")
        Else
            oListOfProperties.Add("Name")
            oListOfProperties.Add("OneBasedIndex")
            oListOfProperties.Add("ReadOnly_ParentSegment")
        End If

        ' The marker and rotation rows appear only for types 1 and 5, and are editable only with
        ' the SkB licence.
        If iModelType = 1 OrElse iModelType = 5 Then
            If IsSkBLicensed() Then
                oListOfProperties.Add("OriginMarker")
                oListOfProperties.Add("LongAxisMarker")
                oListOfProperties.Add("PlaneAxisMarker")
                oListOfProperties.Add("X_Rotation")
                oListOfProperties.Add("Y_Rotation")
                oListOfProperties.Add("Z_Rotation")
            Else
                oListOfProperties.Add("ReadOnly_OriginMarker")
                oListOfProperties.Add("ReadOnly_LongAxisMarker")
                oListOfProperties.Add("ReadOnly_PlaneAxisMarker")
                oListOfProperties.Add("ReadOnly_X_Rotation")
                oListOfProperties.Add("ReadOnly_Y_Rotation")
                oListOfProperties.Add("ReadOnly_Z_Rotation")
            End If
        End If

        ' The solver rows appear for types 2, 3 and 5, and are editable only with the Calcium
        ' licence on a type other than 3.
        If iModelType = 5 OrElse iModelType = 2 OrElse iModelType = 3 Then
            If IsCalciumLicensed() AndAlso (iModelType <> 3) Then
                oListOfProperties.Add("Translation")
                oListOfProperties.Add("RotationAngle")
                oListOfProperties.Add("RotationAxis")
                oListOfProperties.Add("Length")
                oListOfProperties.Add("Joint")
                oListOfProperties.Add("Attachments")
            Else
                oListOfProperties.Add("ReadOnly_Translation")
                oListOfProperties.Add("ReadOnly_RotationAngle")
                oListOfProperties.Add("ReadOnly_RotationAxis")
                oListOfProperties.Add("ReadOnly_Length")
                oListOfProperties.Add("ReadOnly_Joint")
                oListOfProperties.Add("ReadOnly_Attachments")
            End If
        End If

        SetPropertyOrder(oListOfProperties.ToArray)
    End Sub

    ''' <summary>
    ''' Lets an existing object be pointed at another segment; the reload is needed because every
    ''' cached field belongs to the old index.
    ''' </summary>
    Public Sub ChangeIndex(ByVal iIndex As Integer) Implements IndexedDef.ChangeIndex
        m_Index = iIndex
        GetValues()
    End Sub

    ''' <summary>
    ''' Refreshes the property order first, then reloads the three marker indices, the three
    ''' rotation offsets, the parent index and the solver segment into the fields the getters
    ''' return. For index -1 it returns at once, so the fields keep their previous or default
    ''' values.
    ''' </summary>
    Public Overrides Sub GetValues()
        If Index = -1 Then Return

        ' this is a bit of a hack to change the order in which properties are displayed in the 
        ' property box based on what type of skeleton is loaded.
        UpdatePropertyOrder()

        'segment markers
        Segro_GetSegmentMarkers(Index, m_iOriginMarker, m_iLongAxisMarker, m_iPlaneAxisMarker)

        'rotation values
        Segro_GetSegmentOffsets(Index, m_fRotateX, m_fRotateY, m_fRotateZ)

        ' Only the parent's index is stored; ParentSegment builds the SegmentDef on demand, so
        ' constructing a segment does not recurse up the hierarchy.
        m_iParentSegment = Skeleton_GetSegmentParent(Index)

        If Index = -1 Then Return
        Solver_GetSegment(Index, m_sSolverSegment)

    End Sub
#Region "Def Overrides"
    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.Segment
        End Get
    End Property           'segment id
    Public Overrides Function IsType(ByVal iType As Integer) As Boolean
        Return iType = EditorTypes.Segment
    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>Indicates that the segment is selected.</summary>
    ''' <returns>True if the segment is selected. False otherwise </returns>
    ''' ----------------------------------------------------------------------------
    Public Overrides Property Selected() As Boolean
        Get
            ' The model reports selection as an integer, and any nonzero value counts as selected.
            Return (Segment_IsSelected(Index) <> 0)
        End Get
        Set(ByVal value As Boolean)
            ' CInt converts True to -1 and False to 0 before passing them to the model.
            Segment_SetSelected(Index, CInt(value))
        End Set
    End Property
#End Region
#Region "Properties"

    ''' <summary>
    ''' Read-only display name used when renaming is not offered. The global entry shows the
    ''' localized global label instead of querying the model.
    ''' </summary>
    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strName")> _
    <DescriptionAttributeLocalizer("strSegmentName")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public Overrides ReadOnly Property Name() As String
        Get
            If Index = -1 Then Return My.Resources.strGLOBALCAPS
            ' The name is written into the buffer shared through Def, so it is turned into a
            ' string at once, before any other call can overwrite it.
            Skeleton_GetSegmentName(Index, Def.m_sbNameSpace)

            Return Def.m_sbNameSpace.ToString
        End Get
    End Property

    ''' <summary>
    ''' Editable form of Name, listed when renaming is allowed. A rejected name leaves the model
    ''' unchanged and only shows a message box.
    ''' </summary>
    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strName")> _
<DescriptionAttributeLocalizer("strSegmentName")> _
<System.ComponentModel.MergableProperty(False)> _
    Public Property EditableName() As String Implements RenameableDef.EditableName
        Get
            If Index = -1 Then Return My.Resources.strGLOBALCAPS
            Return Name
        End Get
        Set(ByVal Value As String)
            If Index = -1 Then Return

            ' The duplicate check runs before the validity check, so a name that is both taken and
            ' invalid reports only the duplicate message.
            If Skeleton_IsSegmentNameUsed(Value) Then
                GlobalScope.MsgBox(My.Resources.strAsegmentofthisnamealreadyexists, MsgBoxStyle.OkOnly, Nothing)

            ElseIf Not Skeleton_IsSegmentNameValid(Value, True) Then
                GlobalScope.MsgBox(My.Resources.strThissegmentnameisnotvalidSeethestatuslogformoreinformation, MsgBoxStyle.OkOnly, Nothing)
            Else
                Skeleton_SetSegmentName(Index, Value)
            End If
        End Set
    End Property

    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strIndex")> _
    <DescriptionAttributeLocalizer("strSegmentIndex")> _
    <System.ComponentModel.MergableProperty(False)> _
            Public ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Return m_Index
        End Get
    End Property

    ''' <summary>
    ''' Index shifted for display. The global entry shows 0, and segment 0 shows 1.
    ''' </summary>
    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strIndex")> _
    <DescriptionAttributeLocalizer("strSegmentIndex")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property OneBasedIndex() As Integer Implements IndexedDef.OneBasedIndex
        Get
            Return Index + 1
        End Get
    End Property

    ''' <summary>
    ''' Parent index as read by GetValues, and updated here only after the model accepts a new
    ''' parent.
    ''' </summary>
    Private m_iParentSegment As Integer
    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strParentSegment")> _
    <DescriptionAttributeLocalizer("strParentSegmentName")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public Property ParentSegment() As SegmentDef
        Get
            ' Each read builds a new SegmentDef, which runs GetValues on the parent index.
            Return New SegmentDef(m_iParentSegment)
        End Get
        Set(ByVal value As SegmentDef)
            ' A nonzero return from the model means the parent was refused; the cached index is
            ' then left unchanged.
            Dim iSegment As Integer = Skeleton_SetSegmentParent(Index, value.Index)

            'There must have been a problem changing the parent segment
            If iSegment <> 0 Then
                GlobalScope.MsgBox(My.Resources.strThisSegmentCannotBeUsedAsAParentSegment, MsgBoxStyle.OkOnly, Nothing)
                Return
            End If

            m_iParentSegment = value.Index
        End Set
    End Property
    <CategoryAttributeLocalizer("strGeneral")> _
    <DisplayNameAttributeLocalizer("strParentSegment")> _
    <DescriptionAttributeLocalizer("strParentSegmentName")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_ParentSegment() As SegmentDef
        Get
            Return Me.ParentSegment
        End Get
    End Property
    ''' <summary>
    ''' Marker indices cached from the model. SetInCortex writes all three back together, so each
    ''' must hold the current model value before any one is changed.
    ''' </summary>
    Private m_iOriginMarker, m_iLongAxisMarker, m_iPlaneAxisMarker As Integer

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
<DisplayNameAttributeLocalizer("strOriginMarker")> _
<DescriptionAttributeLocalizer("strOriginMarkerName")> _
<System.ComponentModel.MergableProperty(False)> _
    Public Property OriginMarker() As MarkerBaseDef
        Get
            ' The stored index is resolved to a marker object through MarkerBaseDef.GetMarker each
            ' time it is read.
            Return MarkerBaseDef.GetMarker(m_iOriginMarker)
        End Get
        Set(ByVal value As MarkerBaseDef)
            ' Only the index of the chosen marker is kept, and the whole segment definition is
            ' then re-sent.
            m_iOriginMarker = value.Index
            SetInCortex()
        End Set
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
    <DisplayNameAttributeLocalizer("strOriginMarker")> _
    <DescriptionAttributeLocalizer("strOriginMarkerName")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_OriginMarker() As MarkerBaseDef
        Get
            Return Me.OriginMarker
        End Get
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
<DisplayNameAttributeLocalizer("strLongAxisBone")> _
<DescriptionAttributeLocalizer("strLongAxisMarker")> _
<System.ComponentModel.MergableProperty(False)> _
    Public Property LongAxisMarker() As MarkerBaseDef
        Get
            Return MarkerBaseDef.GetMarker(m_iLongAxisMarker)
        End Get
        Set(ByVal value As MarkerBaseDef)
            ' Same write-through pattern as OriginMarker: store the index, then re-send every
            ' marker and rotation.
            m_iLongAxisMarker = value.Index
            SetInCortex()
        End Set
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
  <DisplayNameAttributeLocalizer("strLongAxisBone")> _
  <DescriptionAttributeLocalizer("strLongAxisMarker")> _
  <System.ComponentModel.MergableProperty(False)> _
          Public ReadOnly Property ReadOnly_LongAxisMarker() As MarkerBaseDef
        Get
            Return Me.LongAxisMarker
        End Get
    End Property


    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
<DisplayNameAttributeLocalizer("strPlaneAxis")> _
<DescriptionAttributeLocalizer("strPlaneAxisMarkerName")> _
<System.ComponentModel.MergableProperty(False)> _
    Public Property PlaneAxisMarker() As MarkerBaseDef
        Get
            Return MarkerBaseDef.GetMarker(m_iPlaneAxisMarker)
        End Get
        Set(ByVal value As MarkerBaseDef)
            ' Same write-through pattern as OriginMarker, for the plane-axis marker.
            m_iPlaneAxisMarker = value.Index
            SetInCortex()
        End Set
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
<DisplayNameAttributeLocalizer("strPlaneAxis")> _
<DescriptionAttributeLocalizer("strPlaneAxisMarkerName")> _
<System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_PlaneAxisMarker() As MarkerBaseDef
        Get
            Return Me.PlaneAxisMarker
        End Get
    End Property

    ''' <summary>
    ''' Rotation offsets cached from Segro_GetSegmentOffsets. Changing any one of them re-sends all
    ''' three through SetInCortex.
    ''' </summary>
    Private m_fRotateX As Single
    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
    <DisplayNameAttributeLocalizer("strRXOffset")> _
<DescriptionAttributeLocalizer("strXRotationAngle")> _
    Public Property X_Rotation() As Single
        Get
            Return m_fRotateX
        End Get
        Set(ByVal value As Single)
            ' The field is updated before SetInCortex because that call reads all the cached
            ' fields, not the new value.
            m_fRotateX = value
            SetInCortex()
        End Set
    End Property
    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
  <DisplayNameAttributeLocalizer("strRXOffset")> _
<DescriptionAttributeLocalizer("strXRotationAngle")> _
    Public ReadOnly Property ReadOnly_X_Rotation() As Single
        Get
            Return Me.X_Rotation
        End Get
    End Property

    Private m_fRotateY As Single
    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
    <DisplayNameAttributeLocalizer("strRYOffset")> _
<DescriptionAttributeLocalizer("strYRotationAngle")> _
    Public Property Y_Rotation() As Single
        Get
            Return m_fRotateY
        End Get
        Set(ByVal value As Single)
            m_fRotateY = value
            SetInCortex()
        End Set
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
  <DisplayNameAttributeLocalizer("strRYOffset")> _
<DescriptionAttributeLocalizer("strYRotationAngle")> _
  Public ReadOnly Property ReadOnly_Y_Rotation() As Single
        Get
            Return Me.Y_Rotation
        End Get
    End Property

    Private m_fRotateZ As Single
    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
    <DisplayNameAttributeLocalizer("strRZOffset")> _
<DescriptionAttributeLocalizer("strZRotationAngle")> _
    Public Property Z_Rotation() As Single
        Get
            Return m_fRotateZ
        End Get
        Set(ByVal value As Single)
            m_fRotateZ = value
            SetInCortex()
        End Set
    End Property

    <CategoryAttributeLocalizer("strSkeletonBuilder")> _
    <DisplayNameAttributeLocalizer("strRZOffset")> _
<DescriptionAttributeLocalizer("strZRotationAngle")> _
    Public ReadOnly Property ReadOnly_Z_Rotation() As Single
        Get
            Return Me.Z_Rotation
        End Get
    End Property

    ''' <summary>
    ''' Sends the complete definition in one call: current name, three marker indices and three
    ''' rotations. Any field that was never loaded by GetValues would be sent with its default
    ''' value.
    ''' </summary>
    Private Sub SetInCortex()
        Segro_SetSegment(Index, Name, m_iOriginMarker, m_iLongAxisMarker, m_iPlaneAxisMarker,
                         m_fRotateX, m_fRotateY, m_fRotateZ)
    End Sub
#End Region

#Region "Calcium - Solver Segment"

    ''' <summary>
    ''' Solver data for this segment, created empty so the Calcium getters return defaults until
    ''' GetValues fills it from the model.
    ''' </summary>
    Private m_sSolverSegment As DataTypes.SolverSegment = New DataTypes.SolverSegment()
    ''' <summary>
    ''' Looks up one attachment by its position in the cached solver segment.
    ''' </summary>
    Public Function GetAttachment(ind As Integer) As DataTypes.SolverAttachment
        Return m_sSolverSegment.Attachments(ind)
    End Function

    ''' <summary>
    ''' Changes the weight inside the cached structure, then re-sends the whole solver segment so
    ''' the model and the cache agree.
    ''' </summary>
    Public Sub SetAttachmentWeight(ind As Integer, weight As Double)
        m_sSolverSegment.Attachments(ind).Weight = weight
        Solver_SetSegment(Index, m_sSolverSegment)
    End Sub

    ''' <summary>
    ''' Cuts the number's text to at most two digits after the first period, without rounding.
    ''' Example: 12.3456 becomes "12.3456", p is 2, q is 5, and the result is "12.34". 1.5 gives q =
    ''' min(4, 3) = 3 and stays "1.5". Text with no period, such as "7", is returned unchanged.
    ''' </summary>
    Private Function FormatForDisplay(val As Double) As String
        Dim s As String = val.ToString()
        Dim p As Integer = s.IndexOf("."c)
        If p < 0 Then Return s
        Dim numDigits As Integer = p + 1 + 2
        Dim q As Integer = Math.Min(numDigits, s.Length) ' clip string to q
        Return s.Substring(0, q)
    End Function

    ''' <summary>
    ''' SegmentDef has another facet: Joint
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
   <DisplayNameAttributeLocalizer("strJointType")> _
   <DescriptionAttributeLocalizer("strSegmentJointType")> _
   <System.ComponentModel.Editor(GetType(EllipsisJoint), GetType(System.Drawing.Design.UITypeEditor))> _
         Public Property Joint() As String
        Get
            ' Maps the solver's joint enum to the display text. SOLVER_6DOF appears as "Global",
            ' and any unlisted value shows its number after the "Undefined Joint Type: " prefix.
            Select Case m_sSolverSegment.Joint.JointType
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE
                    Return "Hinge"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SLIDER
                    Return "Slider"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL
                    Return "Universal"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL
                    Return "Spherical"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_GIMBAL
                    Return "Gimbal"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF
                    Return "Global"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_FIXED
                    Return "Fixed"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE
                    Return "Shared Hinge"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSLIDER
                    Return "Shared Slider"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
                    Return "Shared Universal"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
                    Return "Shared Spherical"
                Case DataTypes.SOLVER_JOINTTYPE.SOLVER_TRANSLATION
                    Return "Translation"
                Case Else
                    Return "Undefined Joint Type: " & CInt(m_sSolverSegment.Joint.JointType)
            End Select
        End Get
        Set(ByVal Value As String)
            ' Under Option Compare Text these comparisons ignore case, so "hinge" also selects
            ' SOLVER_HINGE. The strings must stay identical to the ones the getter returns.
            If Value = "Hinge" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE
            ElseIf Value = "Slider" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SLIDER
            ElseIf Value = "Universal" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL
            ElseIf Value = "Spherical" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL
            ElseIf Value = "Gimbal" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_GIMBAL
            ElseIf Value = "Global" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF
            ElseIf Value = "Fixed" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_FIXED
            ElseIf Value = "Shared Hinge" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE
            ElseIf Value = "Shared Slider" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSLIDER
            ElseIf Value = "Shared Universal" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
            ElseIf Value = "Shared Spherical" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
            ElseIf Value = "Translation" Then
                m_sSolverSegment.Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_TRANSLATION
            End If
            ' Runs even when no string matched, in which case the unchanged cached segment is
            ' written back.
            Solver_SetSegment(Index, m_sSolverSegment)
        End Set
    End Property
    ''' <summary>
    ''' Just a quick property to make it easier to update things
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
 <DisplayNameAttributeLocalizer("strJointType")> _
 <DescriptionAttributeLocalizer("strSegmentJointType")> _
        Public ReadOnly Property ReadOnly_Joint() As String
        Get
            Return Joint
        End Get
    End Property

    ''' <summary>
    ''' Another facet
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
   <DisplayNameAttributeLocalizer("strAttachments")> _
   <DescriptionAttributeLocalizer("strMarkerAttachments")> _
   <System.ComponentModel.MergableProperty(False)> _
   <System.ComponentModel.Editor(GetType(EllipsisAttachment), GetType(System.Drawing.Design.UITypeEditor))> _
  Public Property Attachments() As Integer
        Get
            ' Count of attachments in the cached solver segment. The setter ignores the value, and
            ' changes are made in the AttachmentsPopup window opened by EllipsisAttachment.
            Return m_sSolverSegment.nAttachments
        End Get
        Set(ByVal Value As Integer)
            'NoOp
        End Set
    End Property

    ''' <summary>
    ''' And another property
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
   <DisplayNameAttributeLocalizer("strAttachments")> _
   <DescriptionAttributeLocalizer("strMarkerAttachments")> _
   <System.ComponentModel.MergableProperty(False)> _
  Public ReadOnly Property ReadOnly_Attachments() As Integer
        Get
            Return Me.Attachments
        End Get
    End Property


    ''' <summary>
    ''' Another facet: Length
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
       <DisplayNameAttributeLocalizer("strLength")> _
       <DescriptionAttributeLocalizer("strSegmentLength")> _
       <System.ComponentModel.MergableProperty(False)> _
        Public Property Length() As Double
        Get
            ' Length is read from the cache, but it is written through Solver_SetSegmentLength
            ' rather than a full Solver_SetSegment call.
            Return m_sSolverSegment.length
        End Get
        Set(ByVal Value As Double)
            m_sSolverSegment.length = Value
            Solver_SetSegmentLength(Me.Index, Value, -1)
        End Set
    End Property
    ''' <summary>
    ''' Yet another facet
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
     <DisplayNameAttributeLocalizer("strLength")> _
     <DescriptionAttributeLocalizer("strSegmentLength")> _
     <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_Length() As Double
        Get
            Return Me.Length
        End Get
    End Property


    ''' <summary>
    ''' Another piece of the object
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
        <DisplayNameAttributeLocalizer("strTranslation")> _
        <DescriptionAttributeLocalizer("strTranslation")> _
        <System.ComponentModel.MergableProperty(False)> _
        Public Property Translation() As String
        Get
            ' The translation triple is shown and edited as text, converted by TripleToString and
            ' StringToTriple.
            Return TripleToString(m_sSolverSegment.Translation)
        End Get
        Set(ByVal Value As String)
            ' The model is updated only when StringToTriple reports that the text was parsed.
            If StringToTriple(Value, m_sSolverSegment.Translation) Then
                Solver_SetSegment(Me.Index, m_sSolverSegment)
            End If
        End Set
    End Property

    <CategoryAttributeLocalizer("strCalcium")> _
    <DisplayNameAttributeLocalizer("strTranslation")> _
    <DescriptionAttributeLocalizer("strTranslation")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_Translation() As String
        Get
            Return Me.Translation
        End Get
    End Property


    ''' <summary>
    ''' Facet for overriding
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
              <DisplayNameAttributeLocalizer("strRotationAngle")> _
              <DescriptionAttributeLocalizer("strRotationAngle")> _
        <System.ComponentModel.MergableProperty(False)> _
        Public Property RotationAngle() As String
        Get
            ' The display is cut to two decimal places by FormatForDisplay, while the stored angle
            ' keeps full precision.
            Return FormatForDisplay(m_sSolverSegment.RotationAngle)
        End Get
        Set(ByVal Value As String)
            ' Val reads the leading number and uses only a period as the decimal mark. For
            ' example, "12.5deg" gives 12.5 and "abc" gives 0, and that value is then sent to the
            ' solver.
            m_sSolverSegment.RotationAngle = Val(Value)
            Solver_SetSegment(Me.Index, m_sSolverSegment)
        End Set
    End Property
    ''' <summary>
    ''' Facet for overriding
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
              <DisplayNameAttributeLocalizer("strRotationAngle")> _
              <DescriptionAttributeLocalizer("strRotationAngle")> _
<System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_RotationAngle() As String
        Get
            Return Me.RotationAngle
        End Get
    End Property


    ''' <summary>
    ''' Yet another facet
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
          <DisplayNameAttributeLocalizer("strRotationAxis")> _
          <DescriptionAttributeLocalizer("strRotationAxis")> _
    <System.ComponentModel.MergableProperty(False)> _
        Public Property RotationAxis() As String
        Get
            Return TripleToString(m_sSolverSegment.RotationAxis)
        End Get
        Set(ByVal Value As String)
            ' Same parse-then-write rule as Translation: text that StringToTriple rejects sends
            ' nothing to the solver.
            If StringToTriple(Value, m_sSolverSegment.RotationAxis) Then
                Solver_SetSegment(Me.Index, m_sSolverSegment)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Yet another facet
    ''' </summary>
    <CategoryAttributeLocalizer("strCalcium")> _
  <DisplayNameAttributeLocalizer("strRotationAxis")> _
  <DescriptionAttributeLocalizer("strRotationAxis")> _
    <System.ComponentModel.MergableProperty(False)> _
    Public ReadOnly Property ReadOnly_RotationAxis() As String
        Get
            Return Me.RotationAxis
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Hook-in defined to add a ... button when the JointType field is clicked upon in the property system
''' </summary>
Friend Class EllipsisJoint
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    '''   Gets the editor style used by the
    '''    <see cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" /> method.
    '''    
    ''' </summary>
    '''   <param name="context">
    ''' An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that can be used to gain additional context information. 
    '''   </param>
    ''' <returns>
    '''   A <see cref="T:System.Drawing.Design.UITypeEditorEditStyle" /> value that indicates the style of editor used by
    '''    <see
    '''     cref="M:EditValue(System.ComponentModel.ITypeDescriptorContext,System.Object)" /> . If the
    '''    <see
    '''     cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" />
    '''
    '''    method is not overridden, it returns <see cref="F:UITypeEditorEditStyle.None" /> .
    '''    
    ''' </returns>
    '''
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Modal style makes the grid show an ellipsis button that calls EditValue.
        Return UITypeEditorEditStyle.Modal
    End Function

    ''' <summary>
    '''   Edits the specified object's value using the editor style provided by
    '''    <see
    '''     cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" />
    '''    .
    '''    
    ''' </summary>
    '''   <param name="value">The current value of the object to edit. </param>
    '''   <param name="provider">
    ''' An <see cref="T:System.IServiceProvider" /> that can be used to gain additional context information.
    '''   </param>
    '''   <param name="context">
    ''' An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that can be used to gain additional context information. 
    '''   </param>
    ''' <returns>The new value of the object. If the value of the object has not changed, this should return the same object it was passed. </returns>
    '''
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' If the joint editor window is already open it is refreshed and raised; otherwise
        ' LoadOrPop opens it.
        MainForm.TakeFocus() ' to force any tracker changes to be made before displaying and graphing the form.

        If frmJointEditor.Visible Then
            frmJointEditor.RefreshMe()
            frmJointEditor.BringToFront()
        Else
            frmJointEditor.LoadOrPop(Nothing)
        End If

        Return CStr(6)
    End Function
End Class


''' <summary>
''' When edit clicked on the Attachments row in the property system. This should put up a new window
''' and on exit this should be the return value.
''' </summary>
Friend Class EllipsisAttachment
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    '''   Gets the editor style used by the
    '''    <see cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" /> method.
    '''    
    ''' </summary>
    '''   <param name="context">
    ''' An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that can be used to gain additional context information. 
    '''   </param>
    ''' <returns>
    '''   A <see cref="T:System.Drawing.Design.UITypeEditorEditStyle" /> value that indicates the style of editor used by
    '''    <see
    '''     cref="M:EditValue(System.ComponentModel.ITypeDescriptorContext,System.Object)" /> . If the
    '''    <see
    '''     cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" />
    '''
    '''    method is not overridden, it returns <see cref="F:UITypeEditorEditStyle.None" /> .
    '''    
    ''' </returns>
    '''
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Modal style makes the Attachments row show an ellipsis button.
        Return UITypeEditorEditStyle.Modal
    End Function

    ''' <summary>
    '''   Edits the specified object's value using the editor style provided by
    '''    <see
    '''     cref="M:GetEditStyle(System.ComponentModel.ITypeDescriptorContext)" />
    '''    .
    '''    
    ''' </summary>
    '''   <param name="value">The current value of the object to edit. </param>
    '''   <param name="provider">
    ''' An <see cref="T:System.IServiceProvider" /> that can be used to gain additional context information.
    '''   </param>
    '''   <param name="context">
    ''' An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that can be used to gain additional context information. 
    '''   </param>
    ''' <returns>The new value of the object. If the value of the object has not changed, this should return the same object it was passed. </returns>
    '''
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        'The 'value' is the value of the attachment cell double-click upon.
        Dim segdef As SegmentDef
        ' MergableProperty(False) keeps Attachments off the grid when several objects are
        ' selected, so the instance here is a single SegmentDef.
        segdef = DirectCast(context.Instance, SegmentDef)

        MainForm.TakeFocus() ' to force any tracker changes to be made before displaying and graphing the form.

        ' Opens the attachment window for this segment's index. The current attachment count is
        ' then returned as the cell's value.
        AttachmentsPopup.LoadOrPop(segdef.Index)

        Return segdef.Attachments
    End Function
End Class

Friend Class SegmentDefConverter
    Inherits DefConverter

    ''' <summary>
    ''' Returning True lets the grid offer the values from GetStandardValues as a drop-down list.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Builds the drop-down from a static array that persists between calls, with slot 0 for the
    ''' global entry and slot n for segment n - 1. Example: with 3 segments the array is resized to
    ''' length 4, holding the global entry and then segments 0, 1 and 2. The segment entries are
    ''' rebuilt on every call, so names and values are reread each time.
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As TypeConverter.StandardValuesCollection

        Static aoDefList(0) As SegmentDef
        Dim iNumSegments As Integer
        Dim n As Integer
        iNumSegments = ModelControl_GetNumberOfSegments()
        ' ReDim aoDefList(iNumSegments) gives an upper bound of iNumSegments, so its length is
        ' iNumSegments + 1. That is why the check compares against iNumSegments + 1.
        If aoDefList.GetLength(0) <> iNumSegments + 1 Then
            ReDim aoDefList(iNumSegments)
            ' The global entry is created only when the array is resized, so it is reused across
            ' calls while the segment count stays the same.
            aoDefList(0) = New SegmentDef(-1)
        End If
        For n = 1 To iNumSegments
            aoDefList(n) = New SegmentDef(n - 1)
        Next n
        GetStandardValues = New StandardValuesCollection(aoDefList)
    End Function

    ''' <summary>
    ''' Turns grid text back into a segment: the global label first, then a linear search of segment
    ''' names in index order, so with duplicate names the lowest index wins.
    ''' </summary>
    Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
        Dim sbNameSpace As StringBuilder
        Dim i As Integer

        ' Option Compare Text makes this comparison ignore case, while the String.Equals check
        ' below is case-sensitive.
        If value = My.Resources.strGLOBALCAPS Then Return New SegmentDef(-1)

        sbNameSpace = New StringBuilder(128)
        For i = 0 To ModelControl_GetNumberOfSegments() - 1
            ModelControl_GetSegmentName(i, sbNameSpace)
            If String.Equals(value, sbNameSpace.ToString) Then
                Return New SegmentDef(i)
            End If
        Next i

        ' Text that matches no segment is reported through MainForm.InternalError, and Nothing is
        ' returned to the grid.
        MainForm.InternalError("No match for skeleton name: " & value.ToString & "in SegmentLabel.ConvertFrom")
        'return nothing. We should never have an error.
        Return Nothing

    End Function
End Class
