''' <summary>
''' Holder of the Crystal Reports settings (Start.clsCr). Main.Load_CrytalReport is empty and
''' nothing reads a member, so it has none.
''' </summary>
Public Class clsCrystal
End Class
