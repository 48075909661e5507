Partial Class FrmCadUsuarios
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkopcao75 As CheckBox
    Friend WithEvents chkopcao67 As CheckBox
    Friend WithEvents chkopcao54 As CheckBox
    Friend WithEvents chkopcao49 As CheckBox
    Friend WithEvents chkopcao19 As CheckBox
    Friend WithEvents tabcarbonclub As TabPage
    Friend WithEvents Chkopcao142 As CheckBox
    Friend WithEvents chkopcao128 As CheckBox
    Friend WithEvents chkopcao111 As CheckBox
    Friend WithEvents chkopcao101 As CheckBox
    Friend WithEvents chkopcao95 As CheckBox
    Friend WithEvents chkopcao91 As CheckBox
    Friend WithEvents chkopcao84 As CheckBox
    Friend WithEvents chkopcao81 As CheckBox
    Friend WithEvents chkopcao61 As CheckBox
    Friend WithEvents chkopcao20 As CheckBox
    Friend WithEvents chkopcao44 As CheckBox
    Friend WithEvents chkopcao16 As CheckBox
    Friend WithEvents tabcontas As TabPage
    Friend WithEvents chkopcao126 As CheckBox
    Friend WithEvents chkopcao99 As CheckBox
    Friend WithEvents chkopcao71 As CheckBox
    Friend WithEvents chkopcao70 As CheckBox
    Friend WithEvents chkopcao58 As CheckBox
    Friend WithEvents chkopcao69 As CheckBox
    Friend WithEvents chkopcao68 As CheckBox
    Friend WithEvents chkopcao57 As CheckBox
    Friend WithEvents chkopcao48 As CheckBox
    Friend WithEvents chkopcao47 As CheckBox
    Friend WithEvents chkopcao34 As CheckBox
    Friend WithEvents chkopcao33 As CheckBox
    Friend WithEvents chkopcao32 As CheckBox
    Friend WithEvents chkopcao31 As CheckBox
    Friend WithEvents chkopcao30 As CheckBox
    Friend WithEvents chkopcao29 As CheckBox
    Friend WithEvents chkopcao28 As CheckBox
    Friend WithEvents chkopcao27 As CheckBox
    Friend WithEvents chkopcao26 As CheckBox
    Friend WithEvents chkopcao25 As CheckBox
    Friend WithEvents chkopcao121 As CheckBox
    Friend WithEvents chkopcao122 As CheckBox
    Friend WithEvents chkopcao124 As CheckBox
    Friend WithEvents chkopcao123 As CheckBox
    Friend WithEvents chkopcao120 As CheckBox
    Friend WithEvents chkopcao145 As CheckBox
    Friend WithEvents chkopcao143 As CheckBox
    Friend WithEvents chkopcao144 As CheckBox
    Friend WithEvents chkopcao135 As CheckBox
    Friend WithEvents chkopcao134 As CheckBox
    Friend WithEvents chkopcao133 As CheckBox
    Friend WithEvents chkopcao132 As CheckBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Chkopcao151 As CheckBox
    Friend WithEvents Chkopcao150 As CheckBox
    Friend WithEvents Chkopcao149 As CheckBox
    Friend WithEvents Chkopcao148 As CheckBox
    Friend WithEvents Chkopcao147 As CheckBox
    Friend WithEvents Chkopcao146 As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents framesenha As Panel
    Friend WithEvents chkocultasenha As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents textUserID As TextBox
    Friend WithEvents txtpass As TextBox
    Friend WithEvents cmdajustasenha As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents framecomandos As Panel
    Friend WithEvents Panel2 As Panel
#Disable Warning CA2213
    Friend WithEvents Picexcluifoto As Button
#Enable Warning CA2213
#Disable Warning CA2213
    Friend WithEvents Piccapturafoto As Button
#Enable Warning CA2213
End Class
