''' <summary>
''' Popup that names the main marker set, measures a new subject through the native Corvid call and
''' saves the marker set to a file built from that name. RefreshMe loads the main set's index into
''' m_iMarkerSet and its name into the text box, and name edits write straight back to that set. A
''' main-marker-set change either refreshes the popup or, when Corvid_MainMarkerSetIs is 0, hides it
''' in favour of NewSubject.
''' </summary>
Friend Class NewSubject_Corvid_Popup
    Inherits SmartForm

    ''' <summary>
    ''' -1 means no main marker set was found; RefreshMe then returns without touching the name box.
    ''' </summary>
    Private m_iMarkerSet As Integer = -1

    Public Sub New()
        InitializeComponent()


        Call coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf MainMarkerSetChanged_Handler)
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
    End Sub

    Public Sub RefreshMe()

        m_iMarkerSet = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 1)
        If m_iMarkerSet = -1 Then
            Return
        End If

        Dim szName = New System.Text.StringBuilder(256)
        EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, m_iMarkerSet, szName)
        Name_Text.SetText(szName.ToString())
    End Sub

    Private Sub Name_Text_Change(sender As Object, e As EventArgs) Handles Name_Text.Change

        Try

            EVaRT_dll_Declarations.Orion_SetMarkerSetName(CONTEXT_THIS, _
                                                          m_iMarkerSet, Name_Text.Text)

        Catch ex As Exception
            ' If the native rename throws, reloading restores the name the marker set actually
            ' holds.
            RefreshMe()
        End Try
    End Sub


    Private Sub MainMarkerSetChanged_Handler()
        If Visible Then
            If EVaRT_dll_Declarations.Corvid_MainMarkerSetIs = 0 Then
                Visible = False
                NewSubject.LoadOrPop()

            Else
                RefreshMe()
            End If

        End If

    End Sub

    Private Sub Button_UpdateCorvidModel_Click(sender As Object, e As EventArgs) Handles Button_UpdateCorvidModel.Click
        DoMeasureAndSave()
    End Sub

    Private Sub DoMeasureAndSave()
        Dim sz = New System.Text.StringBuilder(256)
        ' A nonzero result means the measurement failed, and the buffer then carries the message
        ' shown.
        If EVaRT_dll_Declarations.Corvid_NewSubject(sz) <> 0 Then
            MsgBox("Failed: " + sz.ToString())
            Return
        End If

        If MsgBox(My.Resources.strIfThisLooksGoodPressOK, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Dim szFilename = New System.Text.StringBuilder(MAX_PATH)
            EVaRT_dll_Declarations.Corvid_BuildMarsFilename(szFilename, _
                                                                 Name_Text.Text)

            ' An existing file is overwritten only after a second OK.
            If EVaRT_dll_Declarations.Filename_Exists(szFilename.ToString()) <> 0 Then
                If MsgBox(My.Resources.strFile + " """ + szFilename.ToString() + """ " + My.Resources.strexists + ". " + My.Resources.strOKToOverwriteQ, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            EVaRT_dll_Declarations.Orion_SaveMarkerSet(CONTEXT_THIS, m_iMarkerSet, szFilename.ToString())

            Visible = False
        End If

    End Sub


    Public Function HandleKey(keyCode As System.Windows.Forms.Keys) As Boolean
        ' Returns True only when the key was consumed, so a hidden popup never swallows Page Down.
        If Not Visible Then
            Return False
        End If
        Select Case keyCode
            Case System.Windows.Forms.Keys.PageDown 'Page Down key
                DoMeasureAndSave()
                Return True
        End Select

        Return False

    End Function
End Class
