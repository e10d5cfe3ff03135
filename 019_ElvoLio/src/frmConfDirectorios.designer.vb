<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfDirectorios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfDirectorios))
        Me.grpProgramas = New System.Windows.Forms.GroupBox
        Me.btnSeldirCopiasAut = New System.Windows.Forms.Button
        Me.tbDirCopiasAut = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.btnSelDirDocUni = New System.Windows.Forms.Button
        Me.tbDirDocUni = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnSeldirTrabajo = New System.Windows.Forms.Button
        Me.tbDirTrabajo = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnSelDirDocPrep = New System.Windows.Forms.Button
        Me.tbDirDocPrep = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnSelDirTextos = New System.Windows.Forms.Button
        Me.tbDirTextos = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnSeldirGestion = New System.Windows.Forms.Button
        Me.tbDirGestion = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnSelDirDatos = New System.Windows.Forms.Button
        Me.tbDirDatos = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpDocumentos = New System.Windows.Forms.GroupBox
        Me.btnSelDirBancos = New System.Windows.Forms.Button
        Me.tbDirBancos = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbSelDirEstatutos = New System.Windows.Forms.Button
        Me.tbDirEstatutos = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnSelDirSociedades = New System.Windows.Forms.Button
        Me.tbDirSociedades = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnSelDirApoderados = New System.Windows.Forms.Button
        Me.tbDirApoderados = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSelDirDocComun = New System.Windows.Forms.Button
        Me.tbDirDocComun = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSelDirModelos = New System.Windows.Forms.Button
        Me.tbDirModelos = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnSelDirProcuradores = New System.Windows.Forms.Button
        Me.tbDirProcuradores = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSelDirProtocolos = New System.Windows.Forms.Button
        Me.tbDirProtocolos = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSelDirFax = New System.Windows.Forms.Button
        Me.tbDirFax = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.btnSelMdbExpedientes = New System.Windows.Forms.Button
        Me.tbMdbExpedientes = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.grpProgramas.SuspendLayout()
        Me.grpDocumentos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpProgramas
        '
        Me.grpProgramas.Controls.Add(Me.btnSeldirCopiasAut)
        Me.grpProgramas.Controls.Add(Me.tbDirCopiasAut)
        Me.grpProgramas.Controls.Add(Me.Label17)
        Me.grpProgramas.Controls.Add(Me.btnSelDirDocUni)
        Me.grpProgramas.Controls.Add(Me.tbDirDocUni)
        Me.grpProgramas.Controls.Add(Me.Label16)
        Me.grpProgramas.Controls.Add(Me.btnSeldirTrabajo)
        Me.grpProgramas.Controls.Add(Me.tbDirTrabajo)
        Me.grpProgramas.Controls.Add(Me.Label15)
        Me.grpProgramas.Controls.Add(Me.btnSelDirDocPrep)
        Me.grpProgramas.Controls.Add(Me.tbDirDocPrep)
        Me.grpProgramas.Controls.Add(Me.Label14)
        Me.grpProgramas.Controls.Add(Me.btnSelDirTextos)
        Me.grpProgramas.Controls.Add(Me.tbDirTextos)
        Me.grpProgramas.Controls.Add(Me.Label13)
        Me.grpProgramas.Controls.Add(Me.btnSeldirGestion)
        Me.grpProgramas.Controls.Add(Me.tbDirGestion)
        Me.grpProgramas.Controls.Add(Me.Label12)
        Me.grpProgramas.Controls.Add(Me.btnSelDirDatos)
        Me.grpProgramas.Controls.Add(Me.tbDirDatos)
        Me.grpProgramas.Controls.Add(Me.Label1)
        Me.grpProgramas.Location = New System.Drawing.Point(12, 12)
        Me.grpProgramas.Name = "grpProgramas"
        Me.grpProgramas.Size = New System.Drawing.Size(265, 353)
        Me.grpProgramas.TabIndex = 1
        Me.grpProgramas.TabStop = False
        Me.grpProgramas.Text = "Directorios base"
        '
        'btnSeldirCopiasAut
        '
        Me.btnSeldirCopiasAut.Image = CType(resources.GetObject("btnSeldirCopiasAut.Image"), System.Drawing.Image)
        Me.btnSeldirCopiasAut.Location = New System.Drawing.Point(222, 322)
        Me.btnSeldirCopiasAut.Name = "btnSeldirCopiasAut"
        Me.btnSeldirCopiasAut.Size = New System.Drawing.Size(28, 23)
        Me.btnSeldirCopiasAut.TabIndex = 30
        Me.btnSeldirCopiasAut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSeldirCopiasAut.UseVisualStyleBackColor = True
        '
        'tbDirCopiasAut
        '
        Me.tbDirCopiasAut.Location = New System.Drawing.Point(3, 323)
        Me.tbDirCopiasAut.Name = "tbDirCopiasAut"
        Me.tbDirCopiasAut.Size = New System.Drawing.Size(219, 20)
        Me.tbDirCopiasAut.TabIndex = 28
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 307)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Copias autorizadas"
        '
        'btnSelDirDocUni
        '
        Me.btnSelDirDocUni.Image = CType(resources.GetObject("btnSelDirDocUni.Image"), System.Drawing.Image)
        Me.btnSelDirDocUni.Location = New System.Drawing.Point(222, 273)
        Me.btnSelDirDocUni.Name = "btnSelDirDocUni"
        Me.btnSelDirDocUni.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirDocUni.TabIndex = 27
        Me.btnSelDirDocUni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirDocUni.UseVisualStyleBackColor = True
        '
        'tbDirDocUni
        '
        Me.tbDirDocUni.Location = New System.Drawing.Point(3, 274)
        Me.tbDirDocUni.Name = "tbDirDocUni"
        Me.tbDirDocUni.Size = New System.Drawing.Size(219, 20)
        Me.tbDirDocUni.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 258)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Documentos unidos"
        '
        'btnSeldirTrabajo
        '
        Me.btnSeldirTrabajo.Image = CType(resources.GetObject("btnSeldirTrabajo.Image"), System.Drawing.Image)
        Me.btnSeldirTrabajo.Location = New System.Drawing.Point(222, 224)
        Me.btnSeldirTrabajo.Name = "btnSeldirTrabajo"
        Me.btnSeldirTrabajo.Size = New System.Drawing.Size(28, 23)
        Me.btnSeldirTrabajo.TabIndex = 24
        Me.btnSeldirTrabajo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSeldirTrabajo.UseVisualStyleBackColor = True
        '
        'tbDirTrabajo
        '
        Me.tbDirTrabajo.Location = New System.Drawing.Point(3, 225)
        Me.tbDirTrabajo.Name = "tbDirTrabajo"
        Me.tbDirTrabajo.Size = New System.Drawing.Size(219, 20)
        Me.tbDirTrabajo.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 209)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Trabajo (textos)"
        '
        'btnSelDirDocPrep
        '
        Me.btnSelDirDocPrep.Image = CType(resources.GetObject("btnSelDirDocPrep.Image"), System.Drawing.Image)
        Me.btnSelDirDocPrep.Location = New System.Drawing.Point(222, 175)
        Me.btnSelDirDocPrep.Name = "btnSelDirDocPrep"
        Me.btnSelDirDocPrep.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirDocPrep.TabIndex = 21
        Me.btnSelDirDocPrep.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirDocPrep.UseVisualStyleBackColor = True
        '
        'tbDirDocPrep
        '
        Me.tbDirDocPrep.Location = New System.Drawing.Point(3, 176)
        Me.tbDirDocPrep.Name = "tbDirDocPrep"
        Me.tbDirDocPrep.Size = New System.Drawing.Size(219, 20)
        Me.tbDirDocPrep.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Documentos en preparación"
        '
        'btnSelDirTextos
        '
        Me.btnSelDirTextos.Image = CType(resources.GetObject("btnSelDirTextos.Image"), System.Drawing.Image)
        Me.btnSelDirTextos.Location = New System.Drawing.Point(222, 126)
        Me.btnSelDirTextos.Name = "btnSelDirTextos"
        Me.btnSelDirTextos.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirTextos.TabIndex = 18
        Me.btnSelDirTextos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirTextos.UseVisualStyleBackColor = True
        '
        'tbDirTextos
        '
        Me.tbDirTextos.Location = New System.Drawing.Point(3, 127)
        Me.tbDirTextos.Name = "tbDirTextos"
        Me.tbDirTextos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirTextos.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Textos"
        '
        'btnSeldirGestion
        '
        Me.btnSeldirGestion.Image = CType(resources.GetObject("btnSeldirGestion.Image"), System.Drawing.Image)
        Me.btnSeldirGestion.Location = New System.Drawing.Point(222, 77)
        Me.btnSeldirGestion.Name = "btnSeldirGestion"
        Me.btnSeldirGestion.Size = New System.Drawing.Size(28, 23)
        Me.btnSeldirGestion.TabIndex = 15
        Me.btnSeldirGestion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSeldirGestion.UseVisualStyleBackColor = True
        '
        'tbDirGestion
        '
        Me.tbDirGestion.Location = New System.Drawing.Point(3, 78)
        Me.tbDirGestion.Name = "tbDirGestion"
        Me.tbDirGestion.Size = New System.Drawing.Size(219, 20)
        Me.tbDirGestion.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Gestión"
        '
        'btnSelDirDatos
        '
        Me.btnSelDirDatos.Image = CType(resources.GetObject("btnSelDirDatos.Image"), System.Drawing.Image)
        Me.btnSelDirDatos.Location = New System.Drawing.Point(222, 28)
        Me.btnSelDirDatos.Name = "btnSelDirDatos"
        Me.btnSelDirDatos.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirDatos.TabIndex = 9
        Me.btnSelDirDatos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirDatos.UseVisualStyleBackColor = True
        '
        'tbDirDatos
        '
        Me.tbDirDatos.Location = New System.Drawing.Point(3, 29)
        Me.tbDirDatos.Name = "tbDirDatos"
        Me.tbDirDatos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirDatos.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Datos servidor"
        '
        'grpDocumentos
        '
        Me.grpDocumentos.Controls.Add(Me.btnSelDirBancos)
        Me.grpDocumentos.Controls.Add(Me.tbDirBancos)
        Me.grpDocumentos.Controls.Add(Me.Label8)
        Me.grpDocumentos.Controls.Add(Me.tbSelDirEstatutos)
        Me.grpDocumentos.Controls.Add(Me.tbDirEstatutos)
        Me.grpDocumentos.Controls.Add(Me.Label9)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirSociedades)
        Me.grpDocumentos.Controls.Add(Me.tbDirSociedades)
        Me.grpDocumentos.Controls.Add(Me.Label10)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirApoderados)
        Me.grpDocumentos.Controls.Add(Me.tbDirApoderados)
        Me.grpDocumentos.Controls.Add(Me.Label5)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirDocComun)
        Me.grpDocumentos.Controls.Add(Me.tbDirDocComun)
        Me.grpDocumentos.Controls.Add(Me.Label6)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirModelos)
        Me.grpDocumentos.Controls.Add(Me.tbDirModelos)
        Me.grpDocumentos.Controls.Add(Me.Label7)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirProcuradores)
        Me.grpDocumentos.Controls.Add(Me.tbDirProcuradores)
        Me.grpDocumentos.Controls.Add(Me.Label4)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirProtocolos)
        Me.grpDocumentos.Controls.Add(Me.tbDirProtocolos)
        Me.grpDocumentos.Controls.Add(Me.Label3)
        Me.grpDocumentos.Controls.Add(Me.btnSelDirFax)
        Me.grpDocumentos.Controls.Add(Me.tbDirFax)
        Me.grpDocumentos.Controls.Add(Me.Label2)
        Me.grpDocumentos.Location = New System.Drawing.Point(283, 12)
        Me.grpDocumentos.Name = "grpDocumentos"
        Me.grpDocumentos.Size = New System.Drawing.Size(265, 452)
        Me.grpDocumentos.TabIndex = 2
        Me.grpDocumentos.TabStop = False
        Me.grpDocumentos.Text = "Documentos"
        '
        'btnSelDirBancos
        '
        Me.btnSelDirBancos.Image = CType(resources.GetObject("btnSelDirBancos.Image"), System.Drawing.Image)
        Me.btnSelDirBancos.Location = New System.Drawing.Point(222, 371)
        Me.btnSelDirBancos.Name = "btnSelDirBancos"
        Me.btnSelDirBancos.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirBancos.TabIndex = 30
        Me.btnSelDirBancos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirBancos.UseVisualStyleBackColor = True
        '
        'tbDirBancos
        '
        Me.tbDirBancos.Location = New System.Drawing.Point(3, 372)
        Me.tbDirBancos.Name = "tbDirBancos"
        Me.tbDirBancos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirBancos.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 359)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Bancos"
        '
        'tbSelDirEstatutos
        '
        Me.tbSelDirEstatutos.Image = CType(resources.GetObject("tbSelDirEstatutos.Image"), System.Drawing.Image)
        Me.tbSelDirEstatutos.Location = New System.Drawing.Point(222, 322)
        Me.tbSelDirEstatutos.Name = "tbSelDirEstatutos"
        Me.tbSelDirEstatutos.Size = New System.Drawing.Size(28, 23)
        Me.tbSelDirEstatutos.TabIndex = 27
        Me.tbSelDirEstatutos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tbSelDirEstatutos.UseVisualStyleBackColor = True
        '
        'tbDirEstatutos
        '
        Me.tbDirEstatutos.Location = New System.Drawing.Point(3, 323)
        Me.tbDirEstatutos.Name = "tbDirEstatutos"
        Me.tbDirEstatutos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirEstatutos.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 310)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Estatutos"
        '
        'btnSelDirSociedades
        '
        Me.btnSelDirSociedades.Image = CType(resources.GetObject("btnSelDirSociedades.Image"), System.Drawing.Image)
        Me.btnSelDirSociedades.Location = New System.Drawing.Point(222, 273)
        Me.btnSelDirSociedades.Name = "btnSelDirSociedades"
        Me.btnSelDirSociedades.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirSociedades.TabIndex = 24
        Me.btnSelDirSociedades.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirSociedades.UseVisualStyleBackColor = True
        '
        'tbDirSociedades
        '
        Me.tbDirSociedades.Location = New System.Drawing.Point(3, 274)
        Me.tbDirSociedades.Name = "tbDirSociedades"
        Me.tbDirSociedades.Size = New System.Drawing.Size(219, 20)
        Me.tbDirSociedades.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 261)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Sociedades"
        '
        'btnSelDirApoderados
        '
        Me.btnSelDirApoderados.Image = CType(resources.GetObject("btnSelDirApoderados.Image"), System.Drawing.Image)
        Me.btnSelDirApoderados.Location = New System.Drawing.Point(222, 224)
        Me.btnSelDirApoderados.Name = "btnSelDirApoderados"
        Me.btnSelDirApoderados.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirApoderados.TabIndex = 21
        Me.btnSelDirApoderados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirApoderados.UseVisualStyleBackColor = True
        '
        'tbDirApoderados
        '
        Me.tbDirApoderados.Location = New System.Drawing.Point(3, 225)
        Me.tbDirApoderados.Name = "tbDirApoderados"
        Me.tbDirApoderados.Size = New System.Drawing.Size(219, 20)
        Me.tbDirApoderados.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Apoderados"
        '
        'btnSelDirDocComun
        '
        Me.btnSelDirDocComun.Image = CType(resources.GetObject("btnSelDirDocComun.Image"), System.Drawing.Image)
        Me.btnSelDirDocComun.Location = New System.Drawing.Point(222, 175)
        Me.btnSelDirDocComun.Name = "btnSelDirDocComun"
        Me.btnSelDirDocComun.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirDocComun.TabIndex = 18
        Me.btnSelDirDocComun.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirDocComun.UseVisualStyleBackColor = True
        '
        'tbDirDocComun
        '
        Me.tbDirDocComun.Location = New System.Drawing.Point(3, 176)
        Me.tbDirDocComun.Name = "tbDirDocComun"
        Me.tbDirDocComun.Size = New System.Drawing.Size(219, 20)
        Me.tbDirDocComun.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Documentos común"
        '
        'btnSelDirModelos
        '
        Me.btnSelDirModelos.Image = CType(resources.GetObject("btnSelDirModelos.Image"), System.Drawing.Image)
        Me.btnSelDirModelos.Location = New System.Drawing.Point(222, 126)
        Me.btnSelDirModelos.Name = "btnSelDirModelos"
        Me.btnSelDirModelos.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirModelos.TabIndex = 15
        Me.btnSelDirModelos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirModelos.UseVisualStyleBackColor = True
        '
        'tbDirModelos
        '
        Me.tbDirModelos.Location = New System.Drawing.Point(3, 127)
        Me.tbDirModelos.Name = "tbDirModelos"
        Me.tbDirModelos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirModelos.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Modelos"
        '
        'btnSelDirProcuradores
        '
        Me.btnSelDirProcuradores.Image = CType(resources.GetObject("btnSelDirProcuradores.Image"), System.Drawing.Image)
        Me.btnSelDirProcuradores.Location = New System.Drawing.Point(222, 420)
        Me.btnSelDirProcuradores.Name = "btnSelDirProcuradores"
        Me.btnSelDirProcuradores.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirProcuradores.TabIndex = 12
        Me.btnSelDirProcuradores.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirProcuradores.UseVisualStyleBackColor = True
        '
        'tbDirProcuradores
        '
        Me.tbDirProcuradores.Location = New System.Drawing.Point(3, 421)
        Me.tbDirProcuradores.Name = "tbDirProcuradores"
        Me.tbDirProcuradores.Size = New System.Drawing.Size(219, 20)
        Me.tbDirProcuradores.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 408)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Procuradores"
        '
        'btnSelDirProtocolos
        '
        Me.btnSelDirProtocolos.Image = CType(resources.GetObject("btnSelDirProtocolos.Image"), System.Drawing.Image)
        Me.btnSelDirProtocolos.Location = New System.Drawing.Point(222, 77)
        Me.btnSelDirProtocolos.Name = "btnSelDirProtocolos"
        Me.btnSelDirProtocolos.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirProtocolos.TabIndex = 9
        Me.btnSelDirProtocolos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirProtocolos.UseVisualStyleBackColor = True
        '
        'tbDirProtocolos
        '
        Me.tbDirProtocolos.Location = New System.Drawing.Point(3, 78)
        Me.tbDirProtocolos.Name = "tbDirProtocolos"
        Me.tbDirProtocolos.Size = New System.Drawing.Size(219, 20)
        Me.tbDirProtocolos.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Protocolos"
        '
        'btnSelDirFax
        '
        Me.btnSelDirFax.Image = CType(resources.GetObject("btnSelDirFax.Image"), System.Drawing.Image)
        Me.btnSelDirFax.Location = New System.Drawing.Point(222, 28)
        Me.btnSelDirFax.Name = "btnSelDirFax"
        Me.btnSelDirFax.Size = New System.Drawing.Size(28, 23)
        Me.btnSelDirFax.TabIndex = 6
        Me.btnSelDirFax.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelDirFax.UseVisualStyleBackColor = True
        '
        'tbDirFax
        '
        Me.tbDirFax.Location = New System.Drawing.Point(3, 29)
        Me.tbDirFax.Name = "tbDirFax"
        Me.tbDirFax.Size = New System.Drawing.Size(219, 20)
        Me.tbDirFax.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Fax"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.btnSelMdbExpedientes)
        Me.GroupBox1.Controls.Add(Me.tbMdbExpedientes)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 378)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(265, 86)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Expedientes"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 55)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(183, 17)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "Los expedientes son compartidos"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnSelMdbExpedientes
        '
        Me.btnSelMdbExpedientes.Image = CType(resources.GetObject("btnSelMdbExpedientes.Image"), System.Drawing.Image)
        Me.btnSelMdbExpedientes.Location = New System.Drawing.Point(222, 28)
        Me.btnSelMdbExpedientes.Name = "btnSelMdbExpedientes"
        Me.btnSelMdbExpedientes.Size = New System.Drawing.Size(28, 23)
        Me.btnSelMdbExpedientes.TabIndex = 18
        Me.btnSelMdbExpedientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelMdbExpedientes.UseVisualStyleBackColor = True
        '
        'tbMdbExpedientes
        '
        Me.tbMdbExpedientes.Location = New System.Drawing.Point(3, 29)
        Me.tbMdbExpedientes.Name = "tbMdbExpedientes"
        Me.tbMdbExpedientes.Size = New System.Drawing.Size(219, 20)
        Me.tbMdbExpedientes.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Ruta base de datos de Expedientes"
        '
        'frmConfDirectorios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 549)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDocumentos)
        Me.Controls.Add(Me.grpProgramas)
        Me.Name = "frmConfDirectorios"
        Me.Text = "Configuración de directorios"
        Me.grpProgramas.ResumeLayout(False)
        Me.grpProgramas.PerformLayout()
        Me.grpDocumentos.ResumeLayout(False)
        Me.grpDocumentos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpProgramas As System.Windows.Forms.GroupBox
    Friend WithEvents grpDocumentos As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbDirFax As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSelDirFax As System.Windows.Forms.Button
    Friend WithEvents btnSelDirProtocolos As System.Windows.Forms.Button
    Friend WithEvents tbDirProtocolos As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirBancos As System.Windows.Forms.Button
    Friend WithEvents tbDirBancos As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbSelDirEstatutos As System.Windows.Forms.Button
    Friend WithEvents tbDirEstatutos As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirSociedades As System.Windows.Forms.Button
    Friend WithEvents tbDirSociedades As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirApoderados As System.Windows.Forms.Button
    Friend WithEvents tbDirApoderados As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirDocComun As System.Windows.Forms.Button
    Friend WithEvents tbDirDocComun As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirModelos As System.Windows.Forms.Button
    Friend WithEvents tbDirModelos As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirProcuradores As System.Windows.Forms.Button
    Friend WithEvents tbDirProcuradores As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSeldirTrabajo As System.Windows.Forms.Button
    Friend WithEvents tbDirTrabajo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirDocPrep As System.Windows.Forms.Button
    Friend WithEvents tbDirDocPrep As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirTextos As System.Windows.Forms.Button
    Friend WithEvents tbDirTextos As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSeldirGestion As System.Windows.Forms.Button
    Friend WithEvents tbDirGestion As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirDatos As System.Windows.Forms.Button
    Friend WithEvents tbDirDatos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSeldirCopiasAut As System.Windows.Forms.Button
    Friend WithEvents tbDirCopiasAut As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnSelDirDocUni As System.Windows.Forms.Button
    Friend WithEvents tbDirDocUni As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelMdbExpedientes As System.Windows.Forms.Button
    Friend WithEvents tbMdbExpedientes As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
