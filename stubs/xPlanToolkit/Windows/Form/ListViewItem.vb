' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Windows.Form

    ''' <summary>A list view item that carries a value besides its text.</summary>
    Public Class ListViewItem
        Inherits System.Windows.Forms.ListViewItem

        Private m_value As Object

        Public Property Value() As Object
            Get
                Return m_value
            End Get
            Set(ByVal value As Object)
                m_value = value
            End Set
        End Property
    End Class

End Namespace
