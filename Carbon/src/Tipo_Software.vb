' The product codes that Dadosconfiguracoes.RetornanomeSoftware names. This program alone, the
' time clock without the add-ons (Folha, GPS, WEB), is "2", Ponto Digital.net.
Public Enum Tipo_Software
    light = 2
End Enum
