<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigurarFoliador
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfigurarFoliador))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txt_String = New System.Windows.Forms.TextBox()
        Me.txt_YOffset = New System.Windows.Forms.TextBox()
        Me.txt_XOffset = New System.Windows.Forms.TextBox()
        Me.btn_Write = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cbPosicion = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboEndorserCountDirection = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cboEndorserCountStep = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LbNomEscaner = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbTamFuente = New System.Windows.Forms.ComboBox()
        Me.cmdayuda = New System.Windows.Forms.Button()
        Me.CbFuente = New System.Windows.Forms.ComboBox()
        Me.chk_Bold = New System.Windows.Forms.CheckBox()
        Me.ChkItálica = New System.Windows.Forms.CheckBox()
        Me.ChkEmbebida = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(144, 299)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(400, 24)
        Me.ComboBox1.TabIndex = 16
        '
        'txt_String
        '
        Me.txt_String.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_String.Location = New System.Drawing.Point(11, 334)
        Me.txt_String.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_String.Name = "txt_String"
        Me.txt_String.Size = New System.Drawing.Size(533, 23)
        Me.txt_String.TabIndex = 17
        '
        'txt_YOffset
        '
        Me.txt_YOffset.Location = New System.Drawing.Point(143, 215)
        Me.txt_YOffset.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_YOffset.Name = "txt_YOffset"
        Me.txt_YOffset.Size = New System.Drawing.Size(401, 22)
        Me.txt_YOffset.TabIndex = 7
        Me.txt_YOffset.Text = "0"
        '
        'txt_XOffset
        '
        Me.txt_XOffset.Location = New System.Drawing.Point(143, 183)
        Me.txt_XOffset.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_XOffset.Name = "txt_XOffset"
        Me.txt_XOffset.Size = New System.Drawing.Size(401, 22)
        Me.txt_XOffset.TabIndex = 5
        Me.txt_XOffset.Text = "0"
        '
        'btn_Write
        '
        Me.btn_Write.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Write.Location = New System.Drawing.Point(13, 362)
        Me.btn_Write.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Write.Name = "btn_Write"
        Me.btn_Write.Size = New System.Drawing.Size(175, 42)
        Me.btn_Write.TabIndex = 18
        Me.btn_Write.Text = "&Aceptar"
        Me.btn_Write.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 218)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Margen Vertical Y"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 183)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Margen Horizontal X"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(373, 361)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(172, 43)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "&Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cbPosicion
        '
        Me.cbPosicion.FormattingEnabled = True
        Me.cbPosicion.Items.AddRange(New Object() {"Superior Izquierda", "Superior Derecha", "Inferior Izquierda", "Inferior Derecha"})
        Me.cbPosicion.Location = New System.Drawing.Point(143, 149)
        Me.cbPosicion.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPosicion.Name = "cbPosicion"
        Me.cbPosicion.Size = New System.Drawing.Size(401, 24)
        Me.cbPosicion.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 149)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Posición"
        '
        'cboEndorserCountDirection
        '
        Me.cboEndorserCountDirection.Items.AddRange(New Object() {"Incrementar", "Decrementar"})
        Me.cboEndorserCountDirection.Location = New System.Drawing.Point(147, 366)
        Me.cboEndorserCountDirection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEndorserCountDirection.Name = "cboEndorserCountDirection"
        Me.cboEndorserCountDirection.Size = New System.Drawing.Size(400, 24)
        Me.cboEndorserCountDirection.TabIndex = 14
        Me.cboEndorserCountDirection.Visible = False
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(13, 359)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(125, 32)
        Me.Label62.TabIndex = 13
        Me.Label62.Text = "Orden Numeración"
        Me.Label62.Visible = False
        '
        'cboEndorserCountStep
        '
        Me.cboEndorserCountStep.Items.AddRange(New Object() {"Contar Páginas", "Contar Caras"})
        Me.cboEndorserCountStep.Location = New System.Drawing.Point(143, 260)
        Me.cboEndorserCountStep.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEndorserCountStep.Name = "cboEndorserCountStep"
        Me.cboEndorserCountStep.Size = New System.Drawing.Size(401, 24)
        Me.cboEndorserCountStep.TabIndex = 12
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 260)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(127, 14)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Incremento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 299)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "&Texto a Imprimir"
        '
        'LbNomEscaner
        '
        Me.LbNomEscaner.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbNomEscaner.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LbNomEscaner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbNomEscaner.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LbNomEscaner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNomEscaner.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.LbNomEscaner.Location = New System.Drawing.Point(8, 7)
        Me.LbNomEscaner.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LbNomEscaner.Name = "LbNomEscaner"
        Me.LbNomEscaner.Size = New System.Drawing.Size(549, 33)
        Me.LbNomEscaner.TabIndex = 25
        Me.LbNomEscaner.Text = "Configuración Foliador"
        Me.LbNomEscaner.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LbNomEscaner.UseCompatibleTextRendering = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 44)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Fuente"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 78)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 17)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Tamaño Fuente"
        '
        'cbTamFuente
        '
        Me.cbTamFuente.FormattingEnabled = True
        Me.cbTamFuente.Items.AddRange(New Object() {"8", "10", "12", "14", "16", "18", "20", "24", "26", "28", "30", "32", "34", "36", "48"})
        Me.cbTamFuente.Location = New System.Drawing.Point(143, 78)
        Me.cbTamFuente.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTamFuente.MaxDropDownItems = 16
        Me.cbTamFuente.Name = "cbTamFuente"
        Me.cbTamFuente.Size = New System.Drawing.Size(401, 24)
        Me.cbTamFuente.TabIndex = 29
        '
        'cmdayuda
        '
        Me.cmdayuda.Location = New System.Drawing.Point(204, 361)
        Me.cmdayuda.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdayuda.Name = "cmdayuda"
        Me.cmdayuda.Size = New System.Drawing.Size(155, 43)
        Me.cmdayuda.TabIndex = 19
        Me.cmdayuda.Text = "A&yuda"
        Me.cmdayuda.UseVisualStyleBackColor = True
        Me.cmdayuda.Visible = False
        '
        'CbFuente
        '
        Me.CbFuente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbFuente.FormattingEnabled = True
        Me.CbFuente.Location = New System.Drawing.Point(147, 44)
        Me.CbFuente.Margin = New System.Windows.Forms.Padding(4)
        Me.CbFuente.Name = "CbFuente"
        Me.CbFuente.Size = New System.Drawing.Size(397, 24)
        Me.CbFuente.Sorted = True
        Me.CbFuente.TabIndex = 27
        '
        'chk_Bold
        '
        Me.chk_Bold.AutoSize = True
        Me.chk_Bold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chk_Bold.Location = New System.Drawing.Point(144, 110)
        Me.chk_Bold.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Bold.Name = "chk_Bold"
        Me.chk_Bold.Size = New System.Drawing.Size(124, 21)
        Me.chk_Bold.TabIndex = 30
        Me.chk_Bold.Text = "Fuente &Negrita"
        Me.chk_Bold.UseVisualStyleBackColor = True
        '
        'ChkItálica
        '
        Me.ChkItálica.AutoSize = True
        Me.ChkItálica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkItálica.Location = New System.Drawing.Point(276, 110)
        Me.ChkItálica.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkItálica.Name = "ChkItálica"
        Me.ChkItálica.Size = New System.Drawing.Size(114, 21)
        Me.ChkItálica.TabIndex = 31
        Me.ChkItálica.Text = "Fuente &Itálica"
        Me.ChkItálica.UseVisualStyleBackColor = True
        '
        'ChkEmbebida
        '
        Me.ChkEmbebida.AutoSize = True
        Me.ChkEmbebida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkEmbebida.Location = New System.Drawing.Point(403, 110)
        Me.ChkEmbebida.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkEmbebida.Name = "ChkEmbebida"
        Me.ChkEmbebida.Size = New System.Drawing.Size(141, 21)
        Me.ChkEmbebida.TabIndex = 32
        Me.ChkEmbebida.Text = "Fuente &Embebida"
        Me.ChkEmbebida.UseVisualStyleBackColor = True
        '
        'FrmConfigurarFoliador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(555, 417)
        Me.Controls.Add(Me.ChkEmbebida)
        Me.Controls.Add(Me.ChkItálica)
        Me.Controls.Add(Me.chk_Bold)
        Me.Controls.Add(Me.cmdayuda)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbTamFuente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CbFuente)
        Me.Controls.Add(Me.LbNomEscaner)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboEndorserCountStep)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cbPosicion)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.txt_String)
        Me.Controls.Add(Me.txt_YOffset)
        Me.Controls.Add(Me.txt_XOffset)
        Me.Controls.Add(Me.btn_Write)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboEndorserCountDirection)
        Me.Controls.Add(Me.Label62)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmConfigurarFoliador"
        Me.Tag = "º"
        Me.Text = "Lorvivex GarnoNix  Configuración Foliador"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_String As System.Windows.Forms.TextBox
    Friend WithEvents txt_YOffset As System.Windows.Forms.TextBox
    Friend WithEvents txt_XOffset As System.Windows.Forms.TextBox
    Friend WithEvents btn_Write As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cbPosicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboEndorserCountDirection As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents cboEndorserCountStep As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LbNomEscaner As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdayuda As System.Windows.Forms.Button
    Friend WithEvents CbFuente As System.Windows.Forms.ComboBox
    Friend WithEvents chk_Bold As System.Windows.Forms.CheckBox
    Friend WithEvents ChkItálica As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEmbebida As System.Windows.Forms.CheckBox
    Dim WithEvents cbTamFuente As System.Windows.Forms.ComboBox

End Class
