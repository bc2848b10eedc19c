' Stand-in for the maker's control WakoTextBox7, which cannot be had here: a TextBox whose back colour is
' OnBackColor while it has the focus and OutBackColor otherwise.
Namespace WakoTextBox7
    Public Class WakoTextBox7
        Inherits TextBox

        Public Property OnBackColor As Color = Color.White
        Public Property OutBackColor As Color = Color.White

        Protected Overrides Sub OnEnter(e As EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
