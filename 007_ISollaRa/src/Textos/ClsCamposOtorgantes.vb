Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("95A4B503-B179-4959-94A4-275C9198D3EB")>
Public Interface ClsCamposOtorgantes
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Members are listed alphabetically. With the fixed Guid and COM exposure, the declared order
    ''' is the binary layout, so insert new fields at the end rather than in alphabetical place.
    ''' </summary>
    ReadOnly Property ACuerpoComp() As ClsCampoTextos 'Ordinal_Acusativo_Completo_Comparecientes
    ReadOnly Property ADNI() As ClsCampoTextos 'Ordinal_Acusativo_Dni_Otorgantes
    ReadOnly Property ADQCuerpoComp() As ClsCampoTextos 'articulo + ordinal + acusativo + Completo_Comparecientes[_texto sustitutivo]
    ReadOnly Property ADQDNI() As ClsCampoTextos 'Articulo + Ordinal + Acusativo + Dni_Otorgantes
    ReadOnly Property ADQNombre() As ClsCampoTextos 'Articulo + Ordinal + Acusativo + Nombre_Otorgantes
    ReadOnly Property ANombre() As ClsCampoTextos 'Ordinal_Acusativo_Nombre_Otorgantes
    ReadOnly Property OtorBarrio() As ClsCampoTextos 'No se usa
    ReadOnly Property OtorCalle() As ClsCampoTextos 'Calle
    ReadOnly Property OtorCapital() As ClsCampoTextos 'No se usa
    ReadOnly Property OtorClaveEmisor() As ClsCampoTextos
    ReadOnly Property OtorCod_Muni() As ClsCampoTextos 'CP (No añadir formatp y acabado)
    ReadOnly Property OtorCod_Prov() As ClsCampoTextos 'PROV (No añadir formatp y acabado)
    ReadOnly Property OtorCodigo() As ClsCampoTextos 'CAL (No añadir formatp y acabado)
    ReadOnly Property OtorCodigoPais() As ClsCampoTextos 'CodigoPaisOtorgante (No añadir formatp y acabado)
    ReadOnly Property OtorComparece() As ClsCampoTextos 'Comparece (o comparecen de estar configurado como varios)
    ReadOnly Property OtorConyuge() As ClsCampoTextos 'Nombre conyuge
    ReadOnly Property OtorConyugeComparece() As ClsCampoTextos 'Estarán comparecencia de conyuge S/N
    ReadOnly Property OtorConyugeDni() As ClsCampoTextos 'Dni o Tarjeta del Conyuge
    ''' <summary>
    ''' The Dni, DniCompleto, DniResto, DniTipo and DniTipoCodigo members come as parallel sets for
    ''' the grantor and the spouse. A member added to one set should get its counterpart in the
    ''' other, so templates can address both the same way.
    ''' </summary>
    ReadOnly Property OtorConyugeDniCompleto() As ClsCampoTextos 'Dni o numero de documento sin oir el tipo
    ReadOnly Property OtorConyugeDniResto() As ClsCampoTextos 'Apartir del segundo caracter Dni o numero de documento
    ReadOnly Property OtorConyugeDniTipo() As ClsCampoTextos 'nombre documneto
    ReadOnly Property OtorConyugeDniTipoCodigo() As ClsCampoTextos 'codigo documento
    ReadOnly Property OtorConyugeNacion() As ClsCampoTextos 'Abreviatura o adejtivo de nacionalidad del conyuge
    ReadOnly Property OtorConyugeNacionalidad() As ClsCampoTextos 'Nacionalidad Conyuge (o nacionalidad Conyuge)
    ReadOnly Property OtorDni() As ClsCampoTextos 'DNI o documento otorgante
    ReadOnly Property OtorDniCompleto() As ClsCampoTextos 'Numero de documento (sin el tipo)
    ReadOnly Property OtorDniRep() As ClsCampoTextos 'Dni de su representante
    ReadOnly Property OtorDniResto() As ClsCampoTextos 'A partir del segundo caracter del dni o documento
    ReadOnly Property OtorDniTipo() As ClsCampoTextos 'nombre documento
    ReadOnly Property OtorDniTipoCodigo() As ClsCampoTextos 'codigo documento
    ReadOnly Property OtorEMail() As ClsCampoTextos 'email
    ReadOnly Property OtorEstado() As ClsCampoTextos 'Estado civil Otorgante
    ReadOnly Property OtorEstadoCodigo() As ClsCampoTextos 'Codigo de estado civil (enviado por el programa de gestión (software Notario))
    ReadOnly Property OtorExento() As ClsCampoTextos
    ReadOnly Property OtorFax() As ClsCampoTextos 'Fax
    ReadOnly Property OtorFechaCapitulaciones() As ClsCampoTextos 'Fecha de capitulacion matrimonial o de celbrarse esta
    ReadOnly Property OtorFechaNacimiento() As ClsCampoTextos 'Fecha nacimiento
    ReadOnly Property OtorFolio() As ClsCampoTextos  'Folio (como en constante general)
    ReadOnly Property OtorHoja() As ClsCampoTextos 'Hoja (como en constante general)
    ReadOnly Property OtorIdentificacion() As ClsCampoTextos 'Identificacion (depende de la escritura)
    ReadOnly Property OtorIdioma() As ClsCampoTextos 'Idioma (configurado con provincia)
    ReadOnly Property OtorIncapacida() As ClsCampoTextos 'encapacidad relativa del otorgante(solo texto)
    ReadOnly Property OtorInscripcion() As ClsCampoTextos 'Inscripción registral
    ReadOnly Property OtorLibro() As ClsCampoTextos 'Libro (como en constante general)
    ReadOnly Property OtorLugarCapitulaciones() As ClsCampoTextos 'Texto de lugar de capitulacion matrimonial
    ReadOnly Property OtorLugarNacimiento() As ClsCampoTextos 'Lugar de nacimiento
    ReadOnly Property OtorMayor() As ClsCampoTextos 'mayor, menor o mayor emancipado de edad
    ReadOnly Property OtorMunicipio() As ClsCampoTextos 'Nombre de Calle (como en constante general)
    ReadOnly Property OtorNacion() As ClsCampoTextos 'Abreviatura o adjetivo de nacionalidad del otorgante
    ReadOnly Property OtorNacionalidad() As ClsCampoTextos 'Nacionalidad del otorgante
    ReadOnly Property OtorNombre() As ClsCampoTextos  'Nombre (como en contantes general)
    ReadOnly Property OtorNombreApellidoPrimero() As ClsCampoTextos 'Nombre primer apellido segundo apellido
    ReadOnly Property OtorNombreApellidoSegundo() As ClsCampoTextos 'Primer apellido segundo apellido nombre
    ReadOnly Property OtorNombrePropio() As ClsCampoTextos 'nombre propio (el segundo nombre)
    ReadOnly Property OtorNotario() As ClsCampoTextos 'Subcampo para los casos de suplencias
    ReadOnly Property OtorNumeroOperacion() As ClsCampoTextos 'Numero de operacion en el notario para el otorgante. Puede que tenga varias operaciones
    ReadOnly Property OtorNumeroOperacionYOtorgante() As ClsCampoTextos 'Padron numero de operacion y nombre del otorgante
    ReadOnly Property OtorNumeroTitulos() As ClsCampoTextos
    ReadOnly Property OtorNumSeccion() As ClsCampoTextos 'Seccion (como en constante general)
    ReadOnly Property OtorPaisResidencia() As ClsCampoTextos 'No se usa
    ReadOnly Property OtorPaisResidenciaCodigo() As ClsCampoTextos 'No se use
    ReadOnly Property OtorParaisoFiscal() As ClsCampoTextos 'No se usa
    ReadOnly Property OtorParcial() As ClsCampoTextos ''Ordinal_Acusativo_Completo_Comparecientes, si estuviese representado o representante_texto sustitutivo_Ordinal_Acusativo_Completo_Comparecientes
    ReadOnly Property OtorParticipacion() As ClsCampoTextos 'Cuota_indivisa_del_otorgante
    ReadOnly Property OtorParticipacion_Importe() As ClsCampoTextos 'No se usa
    ReadOnly Property OtorParticipacion_NumeroTitulos() As ClsCampoTextos
    ReadOnly Property OtorParticipacion_NumTituloFinal() As ClsCampoTextos
    ReadOnly Property OtorParticipacion_NumTituloInicial() As ClsCampoTextos
    ReadOnly Property OtorPoder() As ClsCampoTextos 'Numero de poder / acta
    ReadOnly Property OtorPorcentaje() As ClsCampoTextos 'Participacon representada como % si el campo OtorParticipacionTipo es = 2
    ReadOnly Property OtorProtocolo() As ClsCampoTextos 'Numero de protocolo
    ReadOnly Property OtorProv() As ClsCampoTextos 'Codigo de provincia otorgante
    ReadOnly Property OtorProvinciaNacimiento() As ClsCampoTextos 'Provincia de nacimiento
    ReadOnly Property OtorRegimenEconomicoMatrimonial() As ClsCampoTextos
    ReadOnly Property OtorRegistro() As ClsCampoTextos
    ReadOnly Property OtorRelaciondeDominio() As ClsCampoTextos
    ReadOnly Property OtorRepresentacion() As ClsCampoTextos
    ReadOnly Property OtorSexo() As ClsCampoTextos
    ReadOnly Property OtorTelefono() As ClsCampoTextos
    ReadOnly Property OtorTipoSociedad() As ClsCampoTextos
    ReadOnly Property OtorTipoSociedadCodigo() As ClsCampoTextos
    ReadOnly Property OtorTitular() As ClsCampoTextos ' Los representados
    ReadOnly Property OtorTitularNuevo() As ClsCampoTextos
    ReadOnly Property OtorTomoGeneral() As ClsCampoTextos 'Tomo (como en constante general)
    ReadOnly Property OtorTomoSeccion() As ClsCampoTextos 'tomo por seccion
    ReadOnly Property OtorValorNominal() As ClsCampoTextos 'No se usa
    ''' <summary>
    ''' Every member, including percentages, dates and codes, is typed ClsCampoTextos. The interface
    ''' gives no numeric or date typing, so formatting is left to the field object.
    ''' </summary>
    ReadOnly Property Part_Porcentaje() As ClsCampoTextos 'Porcentaje de participacion
    ReadOnly Property Part_RelacionDominio_Codigo() As ClsCampoTextos 'Codigo de relacion de dominio
    ReadOnly Property Part_RelacionDominio_Texto() As ClsCampoTextos 'Texto de relacion de dominio
    ReadOnly Property TCuerpoComp() As ClsCampoTextos '[_Texto_sustitutivo]_Ordinal_Acusativo_Completo_Comparecientes
    ReadOnly Property TDNI() As ClsCampoTextos '[_Texto_sustitutivo]_Ordinal_Acusativo_Dni_Otorgantes
    ReadOnly Property TNombre() As ClsCampoTextos '_Texto_sustitutivo]_Ordinal_Acusativo_Nombre_Otorgantes
    ReadOnly Property TRACuerpoComp() As ClsCampoTextos 'Texto Sustitutivo (de la copia del texto sustitutivo) + articulo + ordinal + acusativo + Completo_Comparecientes[_texto sustitutivo]
    ReadOnly Property TRADNI() As ClsCampoTextos 'Texto de sustitutivo
    ReadOnly Property TRANombre() As ClsCampoTextos 'TextosustitutivoArticuloAcusativoNombre_Otorgantes

End Interface
End Namespace
