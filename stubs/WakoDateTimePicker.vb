' Stand-in for the outside control library WakoDateTimePicker: a plain DateTimePicker.
Namespace WakoDateTimePicker
    Public Class WakoDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class
End Namespace
