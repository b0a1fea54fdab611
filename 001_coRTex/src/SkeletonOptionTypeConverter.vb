''' <summary>
''' Supplies four fixed menu options for a skeleton base-position setting, and each ID equals its
''' array position, from 0 to 3. Option 0, no base position, is the default.
''' GetStandardValuesSupported returns True so that the list is offered as standard values.
''' </summary>
Friend Class SkeletonOptionTypeConverter : Inherits MenuItemWithIDConverter(Of Integer)
    Sub New()

    End Sub

    ''' <summary>
    ''' Create the menu options list
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub FilloutMenuOptions()
        ReDim m_MenuOptions(3)
        m_MenuOptions(0).strLabel = My.Resources.strNoBasePosition
        m_MenuOptions(0).ID = 0
        m_MenuOptions(1).strLabel = My.Resources.strCurrentFrame
        m_MenuOptions(1).ID = 1
        m_MenuOptions(2).strLabel = My.Resources.strCalciumModelPose
        m_MenuOptions(2).ID = 2
        m_MenuOptions(3).strLabel = My.Resources.strModelPoseOnly
        m_MenuOptions(3).ID = 3
        m_DefaultOption = m_MenuOptions(0)
    End Sub
    Public Overrides Function GetStandardValuesSupported(context As ComponentModel.ITypeDescriptorContext) As Boolean
        Return (True)
    End Function

End Class
