' Stands for one link of the model, addressed by its zero-based index, as an object for a property
' grid. GetValues fills cached copies of the two marker indices, the color index and the stretch
' fraction, and the setters for those write back to the model. Selection, minimum and maximum
' length and visibility go to the model on each access instead. The constructor does not load the
' cache, so GetValues or ChangeIndex must run before the cached properties are read. Option
' Compare Text makes the String comparison in ExtraStretchStr case-insensitive.
Option Compare Text
Class LinkDef
    Inherits Def
    Implements ColoredDef
    Implements IndexedDef
    Implements HideableDef


    Private m_Index As Integer

    Private m_iMarker1 As Integer
    Private m_iMarker2 As Integer
    Private m_iColorIndex As Integer = 0
    Private m_fExtraStretch As Single = 15

    Public Sub New(ByVal index As Integer)
        MyBase.New()
        m_Index = index
        ' Sets the order in which the grid lists these properties; each string must match a
        ' property name below.
        Call SetPropertyOrder("OneBasedIndex", "Marker1", "Marker2", "ColorIndex", "ExtraStretchStr", "MinLinkLength", "MaxLinkLength", "Visible")
    End Sub

    Overrides Sub GetValues()
        Call Model_GetLink(Index, m_iMarker1, m_iMarker2, m_iColorIndex, m_fExtraStretch)
    End Sub


    ''' <summary>
    ''' Lets the same object stand for another link; reloading at once keeps the cached fields from
    ''' describing the previous link.
    ''' </summary>
    Public Sub ChangeIndex(ByVal index As Integer) Implements IndexedDef.ChangeIndex
        m_Index = index
        Call GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            ' Read by Def.IsType to tell links apart from other Def kinds.
            TypeId = 3
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Selected = Link_IsSelected(Index)
        End Get
        Set(ByVal Value As Boolean)
            Call Link_SetSelected(Index, Value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strIndex"), DescriptionAttributeLocalizer("strLinksIndex"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.MergableProperty(False)> _
    ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Index = m_Index
        End Get
    End Property


    <DisplayNameAttributeLocalizer("strIndex"), DescriptionAttributeLocalizer("strLinksIndex"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.MergableProperty(False)> _
    ReadOnly Property OneBasedIndex() As Integer Implements IndexedDef.OneBasedIndex
        Get
            ' Counts from one for display: internal index 0 shows as 1.
            OneBasedIndex = Index + 1
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName"), DescriptionAttributeLocalizer("strLinksName"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.MergableProperty(False)> _
    Public Overrides ReadOnly Property Name() As String
        Get
            ' Both names pass through the shared buffer, so the first is copied into the result
            ' before the second call reuses it; markers named A and B give "A To B".
            Model_GetMarkerName(m_iMarker1, m_sbNameSpace)
            Name = m_sbNameSpace.ToString() & " To "

            Model_GetMarkerName(m_iMarker2, m_sbNameSpace)
            Name = Name & m_sbNameSpace.ToString()
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strMarker1"), DescriptionAttributeLocalizer("strLinkFROMThisMarker"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.MergableProperty(False)> _
    Property Marker1() As MarkerBaseDef
        Get
            Marker1 = MarkerBaseDef.GetMarker(m_iMarker1)
        End Get
        Set(ByVal value As MarkerBaseDef)
            m_iMarker1 = value.Index
            ' Replaces the whole link from the cached fields, so those must already hold the
            ' model's values from GetValues or the other fields get overwritten.
            Call Model_ReplaceLink(Index, m_iMarker1, m_iMarker2, m_iColorIndex, m_fExtraStretch)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strMarker2"), DescriptionAttributeLocalizer("strLinkTOThisMarker"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.MergableProperty(False)> _
    Property Marker2() As MarkerBaseDef
        Get
            Marker2 = MarkerBaseDef.GetMarker(m_iMarker2)
        End Get
        Set(ByVal value As MarkerBaseDef)
            m_iMarker2 = value.Index
            Call Model_ReplaceLink(Index, m_iMarker1, m_iMarker2, m_iColorIndex, m_fExtraStretch)
        End Set
    End Property

    ''' <summary>
    ''' ColorEditor supplies the drop-down that picks a color index and paints the swatch beside the
    ''' value.
    ''' </summary>
    <DisplayNameAttributeLocalizer("strColor"), DescriptionAttributeLocalizer("strLinksColor"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.Editor(GetType(ColorEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Property ColorIndex() As Integer
        Get
            ColorIndex = m_iColorIndex
        End Get
        Set(ByVal Value As Integer)
            m_iColorIndex = Value
            Call Model_SetLinkColor(Index, Value)
        End Set
    End Property
    ReadOnly Property Color() As Color Implements ColoredDef.Color
        Get
            ' Maps the stored index to a drawing color, which ColorEditor's swatch reads.
            Color = ColorControl.GetColor(m_iColorIndex)
        End Get
    End Property


    ''' <summary>
    ''' Shared by all links; remembers the last text entered so repeating the same invalid entry
    ''' does not raise the message box again.
    ''' </summary>
    Private Shared m_PreviousExtraStretchStr As String
    <DisplayNameAttributeLocalizer("strExtraStretch"), DescriptionAttributeLocalizer("strAmountTheLinkIsAllowedToStretch"), CategoryAttributeLocalizer("strLink"), System.ComponentModel.DefaultValue("15.0%")> _
    Property ExtraStretchStr() As String
        Get
            ' The field holds a fraction, so 0.15 displays as "15%".
            ExtraStretchStr = (100 * m_fExtraStretch).ToString() & "%"
        End Get
        Set(ByVal Value As String)
            ' The length check keeps the last-character test off an empty string; "15%" becomes
            ' "15".
            If Value.Length > 0 AndAlso Value(Value.Length - 1) = "%"c Then
                Value = Value.Substring(0, Value.Length - 1)
            End If

            Dim fNewVal As Single
            Dim tryParse = Single.TryParse(Value, fNewVal)

            ' Accepts values above 0 up to 100 percent: "15" stores 0.15; "0", "150" or unparsable
            ' text is rejected and the field stays unchanged.
            If tryParse AndAlso fNewVal > 0 AndAlso fNewVal <= 100 Then
                m_fExtraStretch = fNewVal / 100
                Call Model_SetLinkFudgeFactor(Index, m_fExtraStretch)
            Else
                If Value <> m_PreviousExtraStretchStr Then
                    MsgBox("Extra stretch must be greater than zero and up to 100")
                End If
            End If
            ' Also updated after a valid entry, so a bad entry right after a good one always shows
            ' the message.
            m_PreviousExtraStretchStr = Value
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strMinLinkLength"), CategoryAttributeLocalizer("strLink")> _
    Property MinLinkLength() As Single
        Get
            ' Not cached; each read asks the model for its current value.
            MinLinkLength = Model_GetLinkMinLength(Index)
        End Get
        Set(ByVal Value As Single)
            Call Model_SetLinkMinLength(Index, Value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strMaxLinkLength"), CategoryAttributeLocalizer("strLink")> _
    Property MaxLinkLength() As Single
        Get
            MaxLinkLength = Model_GetLinkMaxLength(Index)
        End Get
        Set(ByVal Value As Single)
            Call Model_SetLinkMaxLength(Index, Value)
        End Set
    End Property

    ReadOnly Property IsHidden() As Boolean Implements HideableDef.IsHidden
        Get
            ' The model reports visibility as an integer; only 0 counts as hidden.
            IsHidden = (Model_GetLinkVisible(Index) = 0)
        End Get
    End Property

    <System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter)), DisplayNameAttributeLocalizer("strVisible"), CategoryAttributeLocalizer("strLink")> _
    Property Visible() As Boolean
        Get
            Visible = Not IsHidden
        End Get
        Set(ByVal Value As Boolean)
            ' Written straight to the model; the getter reads it back through IsHidden.
            Call Model_SetLinkVisible(Index, Value)
        End Set
    End Property

End Class
