<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRelatoriosGerais
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRelatoriosGerais))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdsair = New System.Windows.Forms.Button()
        Me.Opttiporelatorio1 = New System.Windows.Forms.RadioButton()
        Me.Opttiporelatorio0 = New System.Windows.Forms.RadioButton()
        Me.LblRelatorioGeral = New System.Windows.Forms.Label()
        Me.FrameFiltragem = New System.Windows.Forms.Panel()
        Me.Cmdimprimir = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Txtcodservico = New System.Windows.Forms.TextBox()
        Me.Cmdbuscaservico = New System.Windows.Forms.Button()
        Me.Txtnomeservico = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtcodcliente = New System.Windows.Forms.TextBox()
        Me.cmdbuscaclientes = New System.Windows.Forms.Button()
        Me.txtnomecliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtfundacao = New System.Windows.Forms.MaskedTextBox()
        Me.CMDgerarelatorioagendamento = New System.Windows.Forms.Button()
        Me.Chkservico = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Chkcliente = New System.Windows.Forms.CheckBox()
        Me.Chkdata = New System.Windows.Forms.CheckBox()
        Me.Frameagendamentosdodia = New System.Windows.Forms.Panel()
        Me.CmdRelatagendamento = New System.Windows.Forms.Button()
        Me.listahorarios = New System.Windows.Forms.ListView()
        Me.coldatamoficada = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colhorario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnucodcliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colnomecliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colcodfuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colnomefuncionario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colstatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colcodservico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colnomeservico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1.SuspendLayout()
        Me.FrameFiltragem.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Frameagendamentosdodia.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdsair)
        Me.Panel1.Controls.Add(Me.Opttiporelatorio1)
        Me.Panel1.Controls.Add(Me.Opttiporelatorio0)
        Me.Panel1.Controls.Add(Me.LblRelatorioGeral)
        Me.Panel1.Controls.Add(Me.FrameFiltragem)
        Me.Panel1.Controls.Add(Me.Frameagendamentosdodia)
        Me.Panel1.Location = New System.Drawing.Point(28, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(935, 456)
        Me.Panel1.TabIndex = 0
        '
        'cmdsair
        '
        Me.cmdsair.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdsair.Font = New System.Drawing.Font("Carter One", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsair.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdsair.Image = CType(resources.GetObject("cmdsair.Image"), System.Drawing.Image)
        Me.cmdsair.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsair.Location = New System.Drawing.Point(737, 10)
        Me.cmdsair.Name = "cmdsair"
        Me.cmdsair.Size = New System.Drawing.Size(179, 81)
        Me.cmdsair.TabIndex = 49
        Me.cmdsair.Text = "&Sair"
        Me.cmdsair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsair.UseVisualStyleBackColor = False
        '
        'Opttiporelatorio1
        '
        Me.Opttiporelatorio1.AutoSize = True
        Me.Opttiporelatorio1.Location = New System.Drawing.Point(259, 74)
        Me.Opttiporelatorio1.Name = "Opttiporelatorio1"
        Me.Opttiporelatorio1.Size = New System.Drawing.Size(101, 17)
        Me.Opttiporelatorio1.TabIndex = 42
        Me.Opttiporelatorio1.Text = "Utilizar Filtragem"
        Me.Opttiporelatorio1.UseVisualStyleBackColor = True
        '
        'Opttiporelatorio0
        '
        Me.Opttiporelatorio0.AutoSize = True
        Me.Opttiporelatorio0.Checked = True
        Me.Opttiporelatorio0.Location = New System.Drawing.Point(102, 74)
        Me.Opttiporelatorio0.Name = "Opttiporelatorio0"
        Me.Opttiporelatorio0.Size = New System.Drawing.Size(130, 17)
        Me.Opttiporelatorio0.TabIndex = 41
        Me.Opttiporelatorio0.TabStop = True
        Me.Opttiporelatorio0.Text = "Agendamentos do Dia"
        Me.Opttiporelatorio0.UseVisualStyleBackColor = True
        '
        'LblRelatorioGeral
        '
        Me.LblRelatorioGeral.AutoSize = True
        Me.LblRelatorioGeral.BackColor = System.Drawing.Color.Transparent
        Me.LblRelatorioGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRelatorioGeral.ForeColor = System.Drawing.Color.Navy
        Me.LblRelatorioGeral.Location = New System.Drawing.Point(15, 13)
        Me.LblRelatorioGeral.Name = "LblRelatorioGeral"
        Me.LblRelatorioGeral.Size = New System.Drawing.Size(462, 42)
        Me.LblRelatorioGeral.TabIndex = 40
        Me.LblRelatorioGeral.Text = "Relatório de Agendamento"
        '
        'FrameFiltragem
        '
        Me.FrameFiltragem.Controls.Add(Me.Cmdimprimir)
        Me.FrameFiltragem.Controls.Add(Me.Panel5)
        Me.FrameFiltragem.Controls.Add(Me.Panel3)
        Me.FrameFiltragem.Controls.Add(Me.Panel4)
        Me.FrameFiltragem.Controls.Add(Me.CMDgerarelatorioagendamento)
        Me.FrameFiltragem.Controls.Add(Me.Chkservico)
        Me.FrameFiltragem.Controls.Add(Me.Label2)
        Me.FrameFiltragem.Controls.Add(Me.Chkcliente)
        Me.FrameFiltragem.Controls.Add(Me.Chkdata)
        Me.FrameFiltragem.Location = New System.Drawing.Point(36, 97)
        Me.FrameFiltragem.Name = "FrameFiltragem"
        Me.FrameFiltragem.Size = New System.Drawing.Size(775, 193)
        Me.FrameFiltragem.TabIndex = 48
        Me.FrameFiltragem.Visible = False
        '
        'Cmdimprimir
        '
        Me.Cmdimprimir.Image = CType(resources.GetObject("Cmdimprimir.Image"), System.Drawing.Image)
        Me.Cmdimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdimprimir.Location = New System.Drawing.Point(654, 159)
        Me.Cmdimprimir.Name = "Cmdimprimir"
        Me.Cmdimprimir.Size = New System.Drawing.Size(108, 23)
        Me.Cmdimprimir.TabIndex = 106
        Me.Cmdimprimir.Text = "&Imprimir"
        Me.Cmdimprimir.UseVisualStyleBackColor = True
        Me.Cmdimprimir.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Txtcodservico)
        Me.Panel5.Controls.Add(Me.Cmdbuscaservico)
        Me.Panel5.Controls.Add(Me.Txtnomeservico)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Location = New System.Drawing.Point(186, 115)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(583, 29)
        Me.Panel5.TabIndex = 105
        '
        'Txtcodservico
        '
        Me.Txtcodservico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcodservico.Location = New System.Drawing.Point(71, 3)
        Me.Txtcodservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Txtcodservico.MaxLength = 8
        Me.Txtcodservico.Name = "Txtcodservico"
        Me.Txtcodservico.Size = New System.Drawing.Size(57, 22)
        Me.Txtcodservico.TabIndex = 0
        '
        'Cmdbuscaservico
        '
        Me.Cmdbuscaservico.ForeColor = System.Drawing.Color.Black
        Me.Cmdbuscaservico.Image = CType(resources.GetObject("Cmdbuscaservico.Image"), System.Drawing.Image)
        Me.Cmdbuscaservico.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmdbuscaservico.Location = New System.Drawing.Point(468, 3)
        Me.Cmdbuscaservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmdbuscaservico.Name = "Cmdbuscaservico"
        Me.Cmdbuscaservico.Size = New System.Drawing.Size(108, 22)
        Me.Cmdbuscaservico.TabIndex = 1
        Me.Cmdbuscaservico.Text = "&Buscar"
        Me.Cmdbuscaservico.UseVisualStyleBackColor = True
        '
        'Txtnomeservico
        '
        Me.Txtnomeservico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtnomeservico.Location = New System.Drawing.Point(138, 3)
        Me.Txtnomeservico.Margin = New System.Windows.Forms.Padding(5)
        Me.Txtnomeservico.Name = "Txtnomeservico"
        Me.Txtnomeservico.Size = New System.Drawing.Size(320, 22)
        Me.Txtnomeservico.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 6)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Serviço:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtcodcliente)
        Me.Panel3.Controls.Add(Me.cmdbuscaclientes)
        Me.Panel3.Controls.Add(Me.txtnomecliente)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(186, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(583, 32)
        Me.Panel3.TabIndex = 104
        '
        'txtcodcliente
        '
        Me.txtcodcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodcliente.Location = New System.Drawing.Point(71, 4)
        Me.txtcodcliente.Margin = New System.Windows.Forms.Padding(5)
        Me.txtcodcliente.MaxLength = 8
        Me.txtcodcliente.Name = "txtcodcliente"
        Me.txtcodcliente.Size = New System.Drawing.Size(57, 22)
        Me.txtcodcliente.TabIndex = 0
        '
        'cmdbuscaclientes
        '
        Me.cmdbuscaclientes.ForeColor = System.Drawing.Color.Black
        Me.cmdbuscaclientes.Image = CType(resources.GetObject("cmdbuscaclientes.Image"), System.Drawing.Image)
        Me.cmdbuscaclientes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdbuscaclientes.Location = New System.Drawing.Point(468, 4)
        Me.cmdbuscaclientes.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdbuscaclientes.Name = "cmdbuscaclientes"
        Me.cmdbuscaclientes.Size = New System.Drawing.Size(108, 23)
        Me.cmdbuscaclientes.TabIndex = 1
        Me.cmdbuscaclientes.Text = "&Buscar"
        Me.cmdbuscaclientes.UseVisualStyleBackColor = True
        '
        'txtnomecliente
        '
        Me.txtnomecliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomecliente.Location = New System.Drawing.Point(138, 4)
        Me.txtnomecliente.Margin = New System.Windows.Forms.Padding(5)
        Me.txtnomecliente.Name = "txtnomecliente"
        Me.txtnomecliente.Size = New System.Drawing.Size(320, 22)
        Me.txtnomecliente.TabIndex = 42
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Cliente:"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.MaskedTextBox1)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.txtfundacao)
        Me.Panel4.Location = New System.Drawing.Point(186, 44)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(470, 30)
        Me.Panel4.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Até:"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaskedTextBox1.Location = New System.Drawing.Point(272, 1)
        Me.MaskedTextBox1.Mask = "00/00/0000"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(186, 22)
        Me.MaskedTextBox1.TabIndex = 23
        Me.MaskedTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "De:"
        '
        'txtfundacao
        '
        Me.txtfundacao.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfundacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtfundacao.Location = New System.Drawing.Point(33, 1)
        Me.txtfundacao.Mask = "00/00/0000"
        Me.txtfundacao.Name = "txtfundacao"
        Me.txtfundacao.Size = New System.Drawing.Size(186, 22)
        Me.txtfundacao.TabIndex = 21
        Me.txtfundacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtfundacao.ValidatingType = GetType(Date)
        '
        'CMDgerarelatorioagendamento
        '
        Me.CMDgerarelatorioagendamento.Image = CType(resources.GetObject("CMDgerarelatorioagendamento.Image"), System.Drawing.Image)
        Me.CMDgerarelatorioagendamento.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMDgerarelatorioagendamento.Location = New System.Drawing.Point(186, 159)
        Me.CMDgerarelatorioagendamento.Name = "CMDgerarelatorioagendamento"
        Me.CMDgerarelatorioagendamento.Size = New System.Drawing.Size(458, 23)
        Me.CMDgerarelatorioagendamento.TabIndex = 5
        Me.CMDgerarelatorioagendamento.Text = "Gerar Relatório"
        Me.CMDgerarelatorioagendamento.UseVisualStyleBackColor = True
        '
        'Chkservico
        '
        Me.Chkservico.AutoSize = True
        Me.Chkservico.Location = New System.Drawing.Point(74, 122)
        Me.Chkservico.Name = "Chkservico"
        Me.Chkservico.Size = New System.Drawing.Size(62, 17)
        Me.Chkservico.TabIndex = 4
        Me.Chkservico.Text = "Serviço"
        Me.Chkservico.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Filtrar por:"
        '
        'Chkcliente
        '
        Me.Chkcliente.AutoSize = True
        Me.Chkcliente.Location = New System.Drawing.Point(74, 88)
        Me.Chkcliente.Name = "Chkcliente"
        Me.Chkcliente.Size = New System.Drawing.Size(58, 17)
        Me.Chkcliente.TabIndex = 2
        Me.Chkcliente.Text = "Cliente"
        Me.Chkcliente.UseVisualStyleBackColor = True
        '
        'Chkdata
        '
        Me.Chkdata.AutoSize = True
        Me.Chkdata.Checked = True
        Me.Chkdata.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkdata.Location = New System.Drawing.Point(74, 49)
        Me.Chkdata.Name = "Chkdata"
        Me.Chkdata.Size = New System.Drawing.Size(96, 17)
        Me.Chkdata.TabIndex = 1
        Me.Chkdata.Text = "Data (Período)"
        Me.Chkdata.UseVisualStyleBackColor = True
        '
        'Frameagendamentosdodia
        '
        Me.Frameagendamentosdodia.Controls.Add(Me.CmdRelatagendamento)
        Me.Frameagendamentosdodia.Controls.Add(Me.listahorarios)
        Me.Frameagendamentosdodia.Location = New System.Drawing.Point(22, 109)
        Me.Frameagendamentosdodia.Name = "Frameagendamentosdodia"
        Me.Frameagendamentosdodia.Size = New System.Drawing.Size(885, 330)
        Me.Frameagendamentosdodia.TabIndex = 47
        '
        'CmdRelatagendamento
        '
        Me.CmdRelatagendamento.Image = CType(resources.GetObject("CmdRelatagendamento.Image"), System.Drawing.Image)
        Me.CmdRelatagendamento.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdRelatagendamento.Location = New System.Drawing.Point(102, 293)
        Me.CmdRelatagendamento.Name = "CmdRelatagendamento"
        Me.CmdRelatagendamento.Size = New System.Drawing.Size(458, 23)
        Me.CmdRelatagendamento.TabIndex = 47
        Me.CmdRelatagendamento.Text = "Gerar Relatório"
        Me.CmdRelatagendamento.UseVisualStyleBackColor = True
        '
        'listahorarios
        '
        Me.listahorarios.CheckBoxes = True
        Me.listahorarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coldatamoficada, Me.mnucodigo, Me.colhorario, Me.mnucodcliente, Me.colnomecliente, Me.colcodfuncionario, Me.colnomefuncionario, Me.colstatus, Me.Colcodservico, Me.Colnomeservico})
        Me.listahorarios.FullRowSelect = True
        Me.listahorarios.GridLines = True
        Me.listahorarios.HideSelection = False
        Me.listahorarios.Location = New System.Drawing.Point(14, 7)
        Me.listahorarios.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.listahorarios.Name = "listahorarios"
        Me.listahorarios.Size = New System.Drawing.Size(851, 277)
        Me.listahorarios.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listahorarios.TabIndex = 46
        Me.listahorarios.UseCompatibleStateImageBehavior = False
        Me.listahorarios.View = System.Windows.Forms.View.Details
        '
        'coldatamoficada
        '
        Me.coldatamoficada.Text = ""
        Me.coldatamoficada.Width = 0
        '
        'mnucodigo
        '
        Me.mnucodigo.Text = "Código"
        Me.mnucodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mnucodigo.Width = 0
        '
        'colhorario
        '
        Me.colhorario.Text = "Horário"
        Me.colhorario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colhorario.Width = 83
        '
        'mnucodcliente
        '
        Me.mnucodcliente.Text = "Código Cliente"
        Me.mnucodcliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mnucodcliente.Width = 0
        '
        'colnomecliente
        '
        Me.colnomecliente.Text = "Nome Cliente"
        Me.colnomecliente.Width = 389
        '
        'colcodfuncionario
        '
        Me.colcodfuncionario.Width = 0
        '
        'colnomefuncionario
        '
        Me.colnomefuncionario.Width = 0
        '
        'colstatus
        '
        Me.colstatus.Text = "Status"
        Me.colstatus.Width = 100
        '
        'Colcodservico
        '
        Me.Colcodservico.Text = "Cód.Serviço"
        Me.Colcodservico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Colcodservico.Width = 0
        '
        'Colnomeservico
        '
        Me.Colnomeservico.Text = "Serviço"
        Me.Colnomeservico.Width = 247
        '
        'FrmRelatoriosGerais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 456)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmRelatoriosGerais"
        Me.Text = "Relatório Gerais"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FrameFiltragem.ResumeLayout(False)
        Me.FrameFiltragem.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Frameagendamentosdodia.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Opttiporelatorio1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opttiporelatorio0 As System.Windows.Forms.RadioButton
    Friend WithEvents LblRelatorioGeral As System.Windows.Forms.Label
    Friend WithEvents Frameagendamentosdodia As System.Windows.Forms.Panel
    Friend WithEvents listahorarios As System.Windows.Forms.ListView
    Friend WithEvents coldatamoficada As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnucodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhorario As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnucodcliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colnomecliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colcodfuncionario As System.Windows.Forms.ColumnHeader
    Friend WithEvents colnomefuncionario As System.Windows.Forms.ColumnHeader
    Friend WithEvents colstatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents FrameFiltragem As System.Windows.Forms.Panel
    Friend WithEvents Cmdimprimir As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Txtcodservico As System.Windows.Forms.TextBox
    Friend WithEvents Cmdbuscaservico As System.Windows.Forms.Button
    Friend WithEvents Txtnomeservico As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtcodcliente As System.Windows.Forms.TextBox
    Friend WithEvents cmdbuscaclientes As System.Windows.Forms.Button
    Friend WithEvents txtnomecliente As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtfundacao As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CMDgerarelatorioagendamento As System.Windows.Forms.Button
    Friend WithEvents Chkservico As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Chkcliente As System.Windows.Forms.CheckBox
    Friend WithEvents Chkdata As System.Windows.Forms.CheckBox
    Friend WithEvents Colcodservico As System.Windows.Forms.ColumnHeader
    Friend WithEvents Colnomeservico As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdRelatagendamento As System.Windows.Forms.Button
    Friend WithEvents cmdsair As System.Windows.Forms.Button
End Class
