''' <summary>
''' Declares the public class DralaNor_DatePicker, which defines no members and inherits only from
''' Object.
''' </summary>
Public Class DralaNor_DatePicker

End Class
