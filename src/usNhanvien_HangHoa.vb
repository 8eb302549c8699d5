''' <summary>
''' Declares a public class whose body here adds no fields, methods or behavior.
''' </summary>
Public Class usNhanvien_HangHoa

End Class
