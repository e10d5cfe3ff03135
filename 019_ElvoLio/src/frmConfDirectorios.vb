Imports Utilidades = DalneRel.Utilidades
Imports Utilidades2003 = DalneRel.Utilidades2003
Imports System.Windows.Forms
Imports ElvoLio.frmConfDirectorios
Imports System.Reflection

Public Class frmConfDirectorios
    ''' <summary>
    ''' The root of any generation that opens the form (019's EnlaceNotarnet, and the roots of 006, 008
    ''' and 025): its Carpetas and Archivos are reached by name.
    ''' </summary>
    Public _en As Object
    ''' <summary>
    ''' Keyed by the button, so the click sender leads to its text box and property.
    ''' </summary>
    Private _paresBtnTb As Dictionary(Of Object, ClsInfoDirConfig) = New Dictionary(Of Object, ClsInfoDirConfig)

    ''' <summary>
    '''     Relaciona botón, caja de texto y propiedad de carpeta donde volcar el resultado
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ClsInfoDirConfig
        Public boton As Button
        Public cuadroTexto As TextBox
        Public ObjetoCarpetas As Object
        Public PropiedadCarpeta As PropertyInfo

        Public Sub New(ByVal boton As Button, ByVal cuadroTexto As TextBox, ByVal ObjetoCarpetas As Object, _
                ByVal PropiedadCarpeta As PropertyInfo)
            If boton IsNot Nothing AndAlso cuadroTexto IsNot Nothing AndAlso ObjetoCarpetas IsNot Nothing Then
            End If
            Me.boton = boton
            Me.cuadroTexto = cuadroTexto
            Me.ObjetoCarpetas = ObjetoCarpetas
            Me.PropiedadCarpeta = PropiedadCarpeta
        End Sub
    End Class

    Private Sub frmConfDirectorios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each lookup must find a public String property of that exact name, otherwise it yields
        ' Nothing and RefreshData fails on GetValue. Add throws if the same button is registered
        ' twice.
        _paresBtnTb.Add(btnSelDirDatos, New ClsInfoDirConfig(btnSelDirDatos, tbDirDatos, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Datos", GetType(String))))
        _paresBtnTb.Add(btnSeldirGestion, New ClsInfoDirConfig(btnSeldirGestion, tbDirGestion, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Gestion", GetType(String))))
        _paresBtnTb.Add(btnSelDirTextos, New ClsInfoDirConfig(btnSelDirTextos, tbDirTextos, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Textos", GetType(String))))
        _paresBtnTb.Add(btnSelDirDocPrep, New ClsInfoDirConfig(btnSelDirDocPrep, tbDirDocPrep, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("DocumentosPreparacion", GetType(String))))
        _paresBtnTb.Add(btnSeldirTrabajo, New ClsInfoDirConfig(btnSeldirTrabajo, tbDirTrabajo, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Trabajo", GetType(String))))
        ' This entry reads from the nested DocUni object, not from Carpetas itself.
        _paresBtnTb.Add(btnSelDirDocUni, New ClsInfoDirConfig(btnSelDirDocUni, tbDirDocUni, _en.Carpetas.DocUni, _
            _en.Carpetas.DocUni.GetType.GetProperty("Raiz", GetType(String))))
        _paresBtnTb.Add(btnSeldirCopiasAut, New ClsInfoDirConfig(btnSeldirCopiasAut, tbDirCopiasAut, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("CopiasAutorizadas", GetType(String))))
        ' This one holds a database file path from Archivos, not a folder.
        _paresBtnTb.Add(btnSelMdbExpedientes, New ClsInfoDirConfig(btnSelMdbExpedientes, tbMdbExpedientes, _en.Archivos, _
            _en.Archivos.GetType.GetProperty("ExpedientesMdb", GetType(String))))

        _paresBtnTb.Add(btnSelDirFax, New ClsInfoDirConfig(btnSelDirFax, tbDirFax, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Fax", GetType(String))))
        _paresBtnTb.Add(btnSelDirProtocolos, New ClsInfoDirConfig(btnSelDirProtocolos, tbDirProtocolos, _en.Carpetas, _
            _en.Carpetas.GetType.GetProperty("Protocolos", GetType(String))))

        ' Poner los valores de propiedades en los cuadros de texto
        RefreshData()
    End Sub

    ''' <summary>
    ''' Copies values one way only, from the objects into the text boxes.
    ''' </summary>
    Public Sub RefreshData()
        For Each infopar As ClsInfoDirConfig In _paresBtnTb.Values
            infopar.cuadroTexto.Text = infopar.PropiedadCarpeta.GetValue(infopar.ObjetoCarpetas, Nothing)
        Next
    End Sub

    ''' <summary>en: the root of the generation that opens the form (its Carpetas and Archivos are read by name).</summary>
    Sub New(ByVal en As Object)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _en = en
    End Sub

    Private Sub btnSelDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDirFax.Click, _
        btnSelDirProtocolos.Click, btnSelDirTextos.Click, btnSeldirGestion.Click, btnSelDirDatos.Click
        Dim inf As ClsInfoDirConfig, cuadroTexto As TextBox

        ' The indexer throws KeyNotFoundException for any button that was not registered in Load,
        ' so each button wired to this handler needs an entry there.
        inf = _paresBtnTb(sender)
        cuadroTexto = inf.cuadroTexto
        If cuadroTexto Is Nothing Then Exit Sub

        ' Opens the dialog at the path already shown in the box.
        FolderBrowserDialog1.SelectedPath = cuadroTexto.Text
        If Me.FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The box and the folder property take the chosen folder; on Cancel both keep their
            ' previous value.
            cuadroTexto.Text = Me.FolderBrowserDialog1.SelectedPath
            inf.PropiedadCarpeta.SetValue(inf.ObjetoCarpetas, cuadroTexto.Text, Nothing)
        End If
    End Sub
End Class
