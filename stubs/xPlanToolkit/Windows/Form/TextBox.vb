' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form

    ''' <summary>
    ''' A text box that keeps a hint for when it is empty (TextOnEmpty) and its colour
    ''' (ForeColorOnEmpty). Its background is BackColor_OnEnter while it has the focus and
    ''' BackColor_OnLeave otherwise.
    ''' </summary>
    Public Class TextBox
        Inherits System.Windows.Forms.TextBox

        Public Property TextOnEmpty() As String = String.Empty
        Public Property ForeColorOnEmpty() As Color = Color.Gray
        Private m_backColorOnEnter As Color = Color.Empty
        Private m_backColorOnLeave As Color = Color.Empty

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
    End Class

End Namespace
