' Stand-in for the maker's control GarrolioDateTimePicker, which cannot be had here: the designer uses nothing
' beyond a DateTimePicker's own members.
Namespace GarrolioDateTimePicker7
    Public Class GarrolioDateTimePicker
        Inherits DateTimePicker
    End Class
End Namespace
