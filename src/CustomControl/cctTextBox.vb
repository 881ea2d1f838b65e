Namespace CustomControl

    ''' <summary>
    ''' TextBox with the input settings that the forms' designers set. Only the character-edit
    ''' mode is in use: the box shows clrGotFocus while it has the focus. The other settings are
    ''' kept as they are set.
    ''' </summary>
    Public Class cctTextBox
        Inherits TextBox

        Public Enum genm_StyleMode
            MEMOS_OR_CHARACTER_EDIT_FIELDS
        End Enum

        Private m_clrBeforeFocus As Color

        Public Property StyleMode As genm_StyleMode
        Public Property BlackList As String
        Public Property WhiteList As String
        Public Property clrError As Color
        Public Property clrGotFocus As Color
        Public Property FormatString As String
        Public Property MaxDate As Date
        Public Property MinDate As Date
        Public Property MaxTime As Date
        Public Property MinTime As Date
        Public Property MaxValue As Decimal
        Public Property MinValue As Decimal
        Public Property MaxFigure As Integer

        Public Property Value As String
            Get
                Return Me.Text
            End Get
            Set(ByVal strValue As String)
                Me.Text = strValue
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            m_clrBeforeFocus = Me.BackColor
            Me.BackColor = clrGotFocus
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Me.BackColor = m_clrBeforeFocus
            MyBase.OnLostFocus(e)
        End Sub

    End Class

End Namespace
