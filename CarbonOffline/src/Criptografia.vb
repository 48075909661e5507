' a criptografia do zalratec com o nome que o Carbon usa (CarbonOffline.Criptografia.Crypto) '
Public Class Criptografia
    Inherits zalratec.Criptografia

End Class
