<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")>  _
Friend NotInheritable Class PrincipalSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As PrincipalSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New PrincipalSettings()),PrincipalSettings)
    
    Public Shared ReadOnly Property [Default]() As PrincipalSettings
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Enderezar() As Boolean
        Get
            Return CType(Me("Enderezar"),Boolean)
        End Get
        Set
            Me("Enderezar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Bordes() As Boolean
        Get
            Return CType(Me("Bordes"),Boolean)
        End Get
        Set
            Me("Bordes") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property LimpiarCarasEnBlanco() As Boolean
        Get
            Return CType(Me("LimpiarCarasEnBlanco"),Boolean)
        End Get
        Set
            Me("LimpiarCarasEnBlanco") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ArreglarTexto() As Boolean
        Get
            Return CType(Me("ArreglarTexto"),Boolean)
        End Get
        Set
            Me("ArreglarTexto") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Foliar() As Boolean
        Get
            Return CType(Me("Foliar"),Boolean)
        End Get
        Set
            Me("Foliar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property OCR() As Boolean
        Get
            Return CType(Me("OCR"),Boolean)
        End Get
        Set
            Me("OCR") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Firmar() As Boolean
        Get
            Return CType(Me("Firmar"),Boolean)
        End Get
        Set
            Me("Firmar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NombreProfesional() As String
        Get
            Return CType(Me("NombreProfesional"),String)
        End Get
        Set
            Me("NombreProfesional") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property FirmaVisible() As Boolean
        Get
            Return CType(Me("FirmaVisible"),Boolean)
        End Get
        Set
            Me("FirmaVisible") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property NoSolicitarNombre() As String
        Get
            Return CType(Me("NoSolicitarNombre"),String)
        End Get
        Set
            Me("NoSolicitarNombre") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property NoIndexarGarmeVia() As String
        Get
            Return CType(Me("NoIndexarGarmeVia"),String)
        End Get
        Set
            Me("NoIndexarGarmeVia") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property FitToWidthIsChecked() As Boolean
        Get
            Return CType(Me("FitToWidthIsChecked"),Boolean)
        End Get
        Set
            Me("FitToWidthIsChecked") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property FitToHeightIsChecked() As Boolean
        Get
            Return CType(Me("FitToHeightIsChecked"),Boolean)
        End Get
        Set
            Me("FitToHeightIsChecked") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("99")>  _
    Public Property IndiceConfianzaCarasEnBlanco() As Integer
        Get
            Return CType(Me("IndiceConfianzaCarasEnBlanco"),Integer)
        End Get
        Set
            Me("IndiceConfianzaCarasEnBlanco") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property Limpiar() As Boolean
        Get
            Return CType(Me("Limpiar"),Boolean)
        End Get
        Set
            Me("Limpiar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property MejorarComprmirir() As Boolean
        Get
            Return CType(Me("MejorarComprmirir"),Boolean)
        End Get
        Set
            Me("MejorarComprmirir") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarFondoNegro() As Boolean
        Get
            Return CType(Me("QuitarFondoNegro"),Boolean)
        End Get
        Set
            Me("QuitarFondoNegro") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarGrapas() As Boolean
        Get
            Return CType(Me("QuitarGrapas"),Boolean)
        End Get
        Set
            Me("QuitarGrapas") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarPerforaciones() As Boolean
        Get
            Return CType(Me("QuitarPerforaciones"),Boolean)
        End Get
        Set
            Me("QuitarPerforaciones") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarManchasTinta() As Boolean
        Get
            Return CType(Me("QuitarManchasTinta"),Boolean)
        End Get
        Set
            Me("QuitarManchasTinta") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarHorizontales() As Boolean
        Get
            Return CType(Me("QuitarHorizontales"),Boolean)
        End Get
        Set
            Me("QuitarHorizontales") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property QuitarVerticales() As Boolean
        Get
            Return CType(Me("QuitarVerticales"),Boolean)
        End Get
        Set
            Me("QuitarVerticales") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ExpanderArchivoExpandido() As Boolean
        Get
            Return CType(Me("ExpanderArchivoExpandido"),Boolean)
        End Get
        Set
            Me("ExpanderArchivoExpandido") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ExpanderMejorarImagen() As Boolean
        Get
            Return CType(Me("ExpanderMejorarImagen"),Boolean)
        End Get
        Set
            Me("ExpanderMejorarImagen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property BordesNegros() As Boolean
        Get
            Return CType(Me("BordesNegros"),Boolean)
        End Get
        Set
            Me("BordesNegros") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property BordesBlancos() As Boolean
        Get
            Return CType(Me("BordesBlancos"),Boolean)
        End Get
        Set
            Me("BordesBlancos") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ExpanderProcesosIsExpanded() As Boolean
        Get
            Return CType(Me("ExpanderProcesosIsExpanded"),Boolean)
        End Get
        Set
            Me("ExpanderProcesosIsExpanded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ExpanderPaginasIsExpanded() As Boolean
        Get
            Return CType(Me("ExpanderPaginasIsExpanded"),Boolean)
        End Get
        Set
            Me("ExpanderPaginasIsExpanded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ExpanderAvanzadoIsExpanded() As Boolean
        Get
            Return CType(Me("ExpanderAvanzadoIsExpanded"),Boolean)
        End Get
        Set
            Me("ExpanderAvanzadoIsExpanded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ExpanderBasicasIsExpanded() As Boolean
        Get
            Return CType(Me("ExpanderBasicasIsExpanded"),Boolean)
        End Get
        Set
            Me("ExpanderBasicasIsExpanded") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property NoMostrarPreEscanear() As Boolean
        Get
            Return CType(Me("NoMostrarPreEscanear"),Boolean)
        End Get
        Set
            Me("NoMostrarPreEscanear") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property PersonalZoom() As Boolean
        Get
            Return CType(Me("PersonalZoom"),Boolean)
        End Get
        Set
            Me("PersonalZoom") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property PersonalZoomSize() As Integer
        Get
            Return CType(Me("PersonalZoomSize"),Integer)
        End Get
        Set
            Me("PersonalZoomSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ConvertirBN() As Boolean
        Get
            Return CType(Me("ConvertirBN"),Boolean)
        End Get
        Set
            Me("ConvertirBN") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property PosFirmaAuto() As Boolean
        Get
            Return CType(Me("PosFirmaAuto"),Boolean)
        End Get
        Set
            Me("PosFirmaAuto") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property PosFirmaManual() As Boolean
        Get
            Return CType(Me("PosFirmaManual"),Boolean)
        End Get
        Set
            Me("PosFirmaManual") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property PosFirmaFija() As Boolean
        Get
            Return CType(Me("PosFirmaFija"),Boolean)
        End Get
        Set
            Me("PosFirmaFija") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
    Public Property CoordFirmaHor() As Single
        Get
            Return CType(Me("CoordFirmaHor"),Single)
        End Get
        Set
            Me("CoordFirmaHor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
    Public Property CoordFirmaVer() As Single
        Get
            Return CType(Me("CoordFirmaVer"),Single)
        End Get
        Set
            Me("CoordFirmaVer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("5.9")>  _
    Public Property AnchoFirma() As Single
        Get
            Return CType(Me("AnchoFirma"),Single)
        End Get
        Set
            Me("AnchoFirma") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
    Public Property AltoFirma() As Single
        Get
            Return CType(Me("AltoFirma"),Single)
        End Get
        Set
            Me("AltoFirma") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property VisualizarNo() As Boolean
        Get
            Return CType(Me("VisualizarNo"),Boolean)
        End Get
        Set
            Me("VisualizarNo") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property VisualizarExpediente() As Boolean
        Get
            Return CType(Me("VisualizarExpediente"),Boolean)
        End Get
        Set
            Me("VisualizarExpediente") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property VisualizarDocumento() As Boolean
        Get
            Return CType(Me("VisualizarDocumento"),Boolean)
        End Get
        Set
            Me("VisualizarDocumento") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property VisualizarCarpetaExp() As Boolean
        Get
            Return CType(Me("VisualizarCarpetaExp"),Boolean)
        End Get
        Set
            Me("VisualizarCarpetaExp") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property PagFirmaPrimera() As Boolean
        Get
            Return CType(Me("PagFirmaPrimera"),Boolean)
        End Get
        Set
            Me("PagFirmaPrimera") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property PagFirmaUltima() As Boolean
        Get
            Return CType(Me("PagFirmaUltima"),Boolean)
        End Get
        Set
            Me("PagFirmaUltima") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property PagFirmaFija() As Boolean
        Get
            Return CType(Me("PagFirmaFija"),Boolean)
        End Get
        Set
            Me("PagFirmaFija") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property PagFirmaFijaNumero() As Integer
        Get
            Return CType(Me("PagFirmaFijaNumero"),Integer)
        End Get
        Set
            Me("PagFirmaFijaNumero") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property NoCerrarAlProcesar() As Boolean
        Get
            Return CType(Me("NoCerrarAlProcesar"),Boolean)
        End Get
        Set
            Me("NoCerrarAlProcesar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ProcesarParaleloMaximo() As Boolean
        Get
            Return CType(Me("ProcesarParaleloMaximo"),Boolean)
        End Get
        Set
            Me("ProcesarParaleloMaximo") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property ProcesarParaleloBueno() As Boolean
        Get
            Return CType(Me("ProcesarParaleloBueno"),Boolean)
        End Get
        Set
            Me("ProcesarParaleloBueno") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ProcesarParaleloBajo() As Boolean
        Get
            Return CType(Me("ProcesarParaleloBajo"),Boolean)
        End Get
        Set
            Me("ProcesarParaleloBajo") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ProcesarSecuencial() As Boolean
        Get
            Return CType(Me("ProcesarSecuencial"),Boolean)
        End Get
        Set
            Me("ProcesarSecuencial") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property EsNecesarioActualizarConfiguracion() As Boolean
        Get
            Return CType(Me("EsNecesarioActualizarConfiguracion"),Boolean)
        End Get
        Set
            Me("EsNecesarioActualizarConfiguracion") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property EsNecesarioCambiarElProcesamientoEnParalelo() As Boolean
        Get
            Return CType(Me("EsNecesarioCambiarElProcesamientoEnParalelo"),Boolean)
        End Get
        Set
            Me("EsNecesarioCambiarElProcesamientoEnParalelo") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
    Public Property LimiteArchivoMb() As Integer
        Get
            Return CType(Me("LimiteArchivoMb"),Integer)
        End Get
        Set
            Me("LimiteArchivoMb") = value
        End Set
    End Property
End Class
