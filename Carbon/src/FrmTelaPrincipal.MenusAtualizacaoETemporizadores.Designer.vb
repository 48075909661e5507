Partial Class FrmTelaPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetoresDaEmpresaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicSemFoto As System.Windows.Forms.PictureBox
    Friend WithEvents COLETADEPONTOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApresentaçãoDeJustificativaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PONTODIGITALToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AGENDAONLINEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnurelatorios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PontoDigitalNaInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeitoresBiométricosCompatíveisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuutilitarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LblModoOFFLINE As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnuimportaafd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnurrelatorioferias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancoDeHorasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Frameverificaatualizacao As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Chkverificatualizacao As System.Windows.Forms.CheckBox
    Friend WithEvents lblversaoservidor As System.Windows.Forms.Label
    Friend WithEvents lblversaoatual As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdatualiza As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdagoranao As System.Windows.Forms.Button
    Friend WithEvents MotivosDeJustificativasOutrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusAlerta As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tempoalerta As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents temporizadordispositivo As System.Windows.Forms.Timer
    Friend WithEvents ControladorDeAlertaDePontoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents temporegressivo As System.Windows.Forms.Timer
    Friend WithEvents lbltemporegressivo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DadosDeFuncionáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrameGooglePlay As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CmdAbreGooglePlay As System.Windows.Forms.Button
    Friend WithEvents MnuRelatorioJornada As System.Windows.Forms.ToolStripMenuItem

End Class
