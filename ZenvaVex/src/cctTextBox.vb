Namespace CustomControl

    ''' <summary>
    ''' The TextBox of the account dialog. Its back colour is clrGotFocus while it has the focus, and
    ''' Value follows Text.
    ''' </summary>
    Public Class cctTextBox
        Inherits TextBox

        ''' <summary>
        ''' Holds the back colour from before the focus arrived. OnLostFocus puts this value back,
        ''' so a colour assigned while the box has the focus, such as clrError, is lost when the
        ''' focus leaves.
        ''' </summary>
        Private m_clrBack As Color

        Public Property BlackList As String = ""
        Public Property WhiteList As String = ""
        Public Property FormatString As String = ""
        Public Property clrError As Color = Color.Pink
        Public Property clrGotFocus As Color = Color.Yellow
        Public Property MaxFigure As Integer
        Public Property StyleMode As Short

        ''' <summary>
        ''' Value has no storage of its own. Reading it reads Text, and setting it sets Text, so the
        ''' change goes through TextBox as any Text assignment would.
        ''' </summary>
        Public Property Value As String
            Get
                Return Me.Text
            End Get
            Set(ByVal value As String)
                Me.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The old colour is saved before clrGotFocus is painted, and the base handler runs after
        ''' both steps. GotFocus subscribers therefore already see the highlight.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            m_clrBack = Me.BackColor
            Me.BackColor = clrGotFocus
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Me.BackColor = m_clrBack
            MyBase.OnLostFocus(e)
        End Sub

    End Class

End Namespace
