<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst1AlteraValidades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxArtigos = New System.Windows.Forms.ComboBox
        Me.ComboBoxLotes = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonGravar = New System.Windows.Forms.Button
        Me.ButtonSair = New System.Windows.Forms.Button
        Me.ButtonCancelar = New System.Windows.Forms.Button
        Me.TextBoxObs = New System.Windows.Forms.TextBox
        Me.DateTimeValidade = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codigo de Artigo"
        '
        'ComboBoxArtigos
        '
        Me.ComboBoxArtigos.FormattingEnabled = True
        Me.ComboBoxArtigos.Location = New System.Drawing.Point(116, 24)
        Me.ComboBoxArtigos.Name = "ComboBoxArtigos"
        Me.ComboBoxArtigos.Size = New System.Drawing.Size(153, 21)
        Me.ComboBoxArtigos.TabIndex = 1
        '
        'ComboBoxLotes
        '
        Me.ComboBoxLotes.FormattingEnabled = True
        Me.ComboBoxLotes.Location = New System.Drawing.Point(116, 51)
        Me.ComboBoxLotes.Name = "ComboBoxLotes"
        Me.ComboBoxLotes.Size = New System.Drawing.Size(153, 21)
        Me.ComboBoxLotes.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Lote"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonGravar)
        Me.GroupBox1.Controls.Add(Me.ButtonSair)
        Me.GroupBox1.Controls.Add(Me.ButtonCancelar)
        Me.GroupBox1.Controls.Add(Me.TextBoxObs)
        Me.GroupBox1.Controls.Add(Me.DateTimeValidade)
        Me.GroupBox1.Controls.Add(Me.ComboBoxLotes)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBoxArtigos)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(554, 279)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'ButtonGravar
        '
        Me.ButtonGravar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonGravar.Location = New System.Drawing.Point(329, 18)
        Me.ButtonGravar.Name = "ButtonGravar"
        Me.ButtonGravar.Size = New System.Drawing.Size(101, 37)
        Me.ButtonGravar.TabIndex = 5
        Me.ButtonGravar.Text = "GRAVAR"
        Me.ButtonGravar.UseVisualStyleBackColor = False
        '
        'ButtonSair
        '
        Me.ButtonSair.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonSair.Location = New System.Drawing.Point(453, 18)
        Me.ButtonSair.Name = "ButtonSair"
        Me.ButtonSair.Size = New System.Drawing.Size(84, 80)
        Me.ButtonSair.TabIndex = 5
        Me.ButtonSair.Text = "SAIR"
        Me.ButtonSair.UseVisualStyleBackColor = False
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCancelar.Location = New System.Drawing.Point(329, 61)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(101, 37)
        Me.ButtonCancelar.TabIndex = 5
        Me.ButtonCancelar.Text = "CANCELAR"
        Me.ButtonCancelar.UseVisualStyleBackColor = False
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Location = New System.Drawing.Point(116, 104)
        Me.TextBoxObs.Multiline = True
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(432, 169)
        Me.TextBoxObs.TabIndex = 4
        '
        'DateTimeValidade
        '
        Me.DateTimeValidade.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeValidade.Location = New System.Drawing.Point(116, 78)
        Me.DateTimeValidade.Name = "DateTimeValidade"
        Me.DateTimeValidade.Size = New System.Drawing.Size(153, 20)
        Me.DateTimeValidade.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Justificativo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Validade"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Alteração de Validade"
        '
        'FormRst1AlteraValidades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 339)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "FormRst1AlteraValidades"
        Me.Text = "Alteração de Datas de Validade"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxArtigos As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxLotes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimeValidade As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonGravar As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
    Friend WithEvents TextBoxObs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonSair As System.Windows.Forms.Button
End Class
