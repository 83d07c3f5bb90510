' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form

    ''' <summary>
    ''' A text box that, while empty and without focus, shows a hint (TextOnEmpty) in its own
    ''' colour (ForeColorOnEmpty). The hint is only painted: it never becomes the Text. Its
    ''' background is BackColor_OnEnter while it has the focus and BackColor_OnLeave otherwise.
    ''' </summary>
    Public Class TextBox
        Inherits System.Windows.Forms.TextBox

        Private Const WM_PAINT As Integer = &HF

        Private m_textOnEmpty As String = String.Empty
        Private m_foreColorOnEmpty As Color = Color.Gray
        Private m_backColorOnEnter As Color = Color.Empty
        Private m_backColorOnLeave As Color = Color.Empty

        Public Property TextOnEmpty() As String
            Get
                Return m_textOnEmpty
            End Get
            Set(ByVal value As String)
                m_textOnEmpty = If(value, String.Empty)
                Me.Invalidate()
            End Set
        End Property

        Public Property ForeColorOnEmpty() As Color
            Get
                Return m_foreColorOnEmpty
            End Get
            Set(ByVal value As Color)
                m_foreColorOnEmpty = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>The background while the box has the focus (Empty: unchanged).</summary>
        Public Property BackColor_OnEnter() As Color
            Get
                Return m_backColorOnEnter
            End Get
            Set(ByVal value As Color)
                m_backColorOnEnter = value
                If Me.Focused AndAlso Not value.IsEmpty Then Me.BackColor = value
            End Set
        End Property

        ''' <summary>The background while the box does not have the focus (Empty: unchanged).</summary>
        Public Property BackColor_OnLeave() As Color
            Get
                Return m_backColorOnLeave
            End Get
            Set(ByVal value As Color)
                m_backColorOnLeave = value
                If Not Me.Focused AndAlso Not value.IsEmpty Then Me.BackColor = value
            End Set
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            If Not m_backColorOnEnter.IsEmpty Then Me.BackColor = m_backColorOnEnter
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Not m_backColorOnLeave.IsEmpty Then Me.BackColor = m_backColorOnLeave
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso ShowsHint() Then
                Using g As Graphics = Me.CreateGraphics()
                    TextRenderer.DrawText(g, m_textOnEmpty, Me.Font, Me.ClientRectangle, m_foreColorOnEmpty, Me.BackColor, _
                                          TextFormatFlags.Left Or TextFormatFlags.Top Or TextFormatFlags.TextBoxControl)
                End Using
            End If
        End Sub

        Private Function ShowsHint() As Boolean
            Return m_textOnEmpty.Length > 0 AndAlso Me.TextLength = 0 AndAlso Not Me.Focused
        End Function

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Me.Invalidate()
        End Sub
    End Class

End Namespace
