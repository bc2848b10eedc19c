' Stand-in for the maker's control GarrolioComboBox7 (and WakoComboBox7, the same control under another name),
' which cannot be had here: a ComboBox whose back colour is OnBackColor while it has the focus and OutBackColor
' otherwise.
Namespace GarrolioComboBox7
    Public Class GarrolioComboBox7
        Inherits ComboBox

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

Namespace WakoComboBox7
    Public Class WakoComboBox7
        Inherits GarrolioComboBox7.GarrolioComboBox7
    End Class
End Namespace
