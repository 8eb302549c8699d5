''' <summary>
''' Declares a public class whose body here defines no fields, methods or other members.
''' </summary>
Public Class BanLe_NguoiMua

End Class
