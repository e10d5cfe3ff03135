' Asks an external license agent, created through COM late binding, whether the program may run,
' and records the outcome in shared static state. validaversion creates the agent, then loops
' while EstadoLicencia.DeboReintentar is set. Each pass calls CanIRun, lets
' ProcesadorRespuestasAgenteLicenciasCopias turn the response code into flags and a message, and
' lets ComprobadorDelEstadoLicencia show that message plus any expiry warning. MePuedoEjecutar and
' DeboSalir are left in EstadoLicencia when the method returns.
Imports Lorvivex.LicenseManagementSystem.NtnAgent.Interfaces

Module CargaGeneralLic


    Const cteNumeroIteraciones As Integer = 200

    'grupos
    Public VNUMERONOTARIOS As Integer
    Public VFECHACADUCIDAD


    ''' <summary>
    ''' ProgTipo is not read here. If the agent cannot be created, or returns Nothing, the method
    ''' sets DeboSalir, clears MePuedoEjecutar, shows a critical box and returns.
    ''' </summary>
    Sub validaversion(ByRef ProgTipo As String)
3985:
        Dim OLM As Object = Nothing

        Try
            OLM = CreateObject("Lorvivex.LicenseManagementSystem.NtnAgent.Main.Agent")
        Catch ex As Exception
            EstadoLicencia.DeboSalir = True
            EstadoLicencia.MePuedoEjecutar = False
            MsgBox("Debe ponerse en contacto con su proveedor del programa, El agente de licencias NO está instalado, o NO funciona correctamente.", MsgBoxStyle.Critical, "ERROR AGENTE DE LICENCIAS. No se puede crear objeto")
            Exit Sub
        End Try

        ' The arguments are positional (application name, version, product id, license type), as
        ' the trailing comment labels them, and all are passed as strings.
        Dim Args As String() = {"GarmeVia", "50", "4", "3"}
        '    str_ APPLICATION_NAME          , str_ APPLICATION_VERSION    , int IDproduct , int licencetype        

        Do While EstadoLicencia.DeboReintentar

            ' OLM is typed Object, so InvokeFunction is resolved at run time and its result is
            ' then used as IResponse.
            Dim response As IResponse = OLM.InvokeFunction("CanIRun", Args)

            If IsNothing(response) Then
                EstadoLicencia.DeboSalir = True
                EstadoLicencia.MePuedoEjecutar = False
                MsgBox("NO se ha detectado licencia en el equipo, solucione el problema y reinicie el programa.", MsgBoxStyle.Critical, "Reiniciar")
                Exit Sub
            End If

            ' Procesar rewrites the shared flags, including DeboReintentar, which decides whether
            ' this loop runs again.
            Dim pr As New ProcesadorRespuestasAgenteLicenciasCopias()
            pr.Procesar(response)

            ' Comprobar runs on every pass, so a failed login shows its message before the next
            ' CanIRun call.
            Dim c As New ComprobadorDelEstadoLicencia()
            c.Comprobar()
        Loop

    End Sub


End Module
''' <summary>
''' Holds state written by the response processor and read by the checker and the loop. Every member
''' is Shared, so there is one copy per process.
''' </summary>
Class EstadoLicencia

    Public Shared Property MePuedoEjecutar As Boolean
    Public Shared Property DeboSalir As Boolean
    Public Shared Property DeboMostrarMensaje As Boolean
    Public Shared Property Mensaje As String
    Public Shared Property EsDemo As Boolean
    Public Shared Property FechaCaducidad As DateTime

    ''' <summary>
    ''' Counts the login attempts allowed. It is decremented only on a "Login Failed" response.
    ''' </summary>
    Public Shared Property Reintentos As Integer = 3
    ''' <summary>
    ''' Starts True so the loop in validaversion makes at least one CanIRun call.
    ''' </summary>
    Public Shared Property DeboReintentar As Boolean = True


End Class

Class ComprobadorDelEstadoLicencia

    Public Sub Comprobar()

        If EstadoLicencia.DeboMostrarMensaje Then
            System.Windows.MessageBox.Show(EstadoLicencia.Mensaje)
        End If

        ' DateDiff counts calendar days from today to the expiry date. For example, an expiry
        ' eight days ahead gives 8, and a past date gives a negative count.
        Dim diasRestantes As Integer = DateDiff(DateInterval.Day, Date.Today, EstadoLicencia.FechaCaducidad)

        ' A DEMO or TEST license warns on every check from 10 days out. It also warns at zero or
        ' negative counts.
        If EstadoLicencia.EsDemo AndAlso diasRestantes <= 10 Then
            MsgBox("Dentro de " & diasRestantes & " dias CADUCA su demo. Póngase en CONTACTO con Lorvivex para obtener una licencia")
        End If

        ' A non-demo license warns only when exactly one day remains.
        If EstadoLicencia.EsDemo = False AndAlso DateDiff(DateInterval.Day, Date.Today, EstadoLicencia.FechaCaducidad) = 1 Then
            MsgBox("Dentro de 1 dia CADUCA su licencia, su licencia será renovada automáticamente, en caso contrario pongase en CONTACTO con Lorvivex")
        End If

    End Sub


End Class

Class ProcesadorRespuestasAgenteLicenciasCopias
    Public Sub Procesar(ByVal res As IResponse)

        ' Any code other than CORRECTO sets DeboSalir. The blocks below only add a message and
        ' decide whether to retry.
        If res.Code = EnumResponseCode.CORRECTO Then
            EstadoLicencia.DeboMostrarMensaje = False
            EstadoLicencia.DeboSalir = False
            EstadoLicencia.MePuedoEjecutar = True
            ' Both DEMO and TEST count as demo, which turns on the countdown warning in Comprobar.
            EstadoLicencia.EsDemo = (res.LicenseType = EnumlicenseType.DEMO Or res.LicenseType = EnumlicenseType.TEST)
            EstadoLicencia.FechaCaducidad = res.ExpireDate()
            EstadoLicencia.DeboReintentar = False
        Else
            EstadoLicencia.DeboSalir = True

            If res.Code = EnumResponseCode.SIN_ESPACIO_EN_DISCO Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "El disco duro tiene poco espacio o no tiene los permisos necesarios."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.AGENTE_NO_INSTALLED Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "El agente de licencias no esta instalado en su equipo. Póngase en contacto con Lorvivex."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.USER_ClOSING Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "Ha presionado el boton cancelar."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.ERROR_NO_LICENSES Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "No se encuentra la licencia. Póngase en contacto con Lorvivex."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.LICENCIA_ERRONEA Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "Hay problemas con la licencia de su producto. pongase en contacto con Lorvivex."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.ERROR_DE_CONEXION Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "No se puede conectar con el sistema de licencias. Revise su conexión a internet."
                EstadoLicencia.DeboReintentar = False
            End If

            If res.Code = EnumResponseCode.PRE_ACTIVATION_FAIL Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "Ha fallado la comprobacion de la preactivación. Póngase en contacto con Lorvivex."
                EstadoLicencia.DeboReintentar = False
            End If

            ' This block sets the no-free-licenses message and stops retrying. The next block
            ' overwrites both for the same code when AdditionalData is exactly "Login Failed".
            If res.Code = EnumResponseCode.SISTEMAN_DE_LICENCIAS_NO_RESPONDE Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "Parece que no dispone de Licencias libres para ejecutar GarmeVia 4" & Environment.NewLine
                EstadoLicencia.Mensaje &= "Si desea contratar una licencia de GarmeVia 4, póngase en contacto con Lorvivex."
                EstadoLicencia.DeboReintentar = False
            End If

            ' Reintentos starts at 3. The first two failed logins bring it to 2 and then 1, so
            ' retrying stays on. The third brings it to 0, which ends the loop and swaps in the
            ' limit message. The > 0 guard keeps the count from going negative.
            If res.Code = EnumResponseCode.SISTEMAN_DE_LICENCIAS_NO_RESPONDE And res.AdditionalData = "Login Failed" Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "Login erroneo. Usuario o contraseña incorrectos. Pulse aceptar para reintertarlo."
                If EstadoLicencia.Reintentos > 0 Then
                    EstadoLicencia.Reintentos -= 1
                End If
                EstadoLicencia.DeboReintentar = (EstadoLicencia.Reintentos > 0)
                If Not EstadoLicencia.DeboReintentar Then
                    EstadoLicencia.Mensaje = "Login erroneo. Ha superado el limite máximo de reintentos."
                End If
            End If

            If res.Code = EnumResponseCode.NO_VALID_LICENSE_FOUNDED Then
                EstadoLicencia.DeboMostrarMensaje = True
                EstadoLicencia.Mensaje = "No tiene licencia válida para este programa. Póngase en contacto con Lorvivex si desea adquirir una licencia."
                EstadoLicencia.DeboReintentar = False
            End If
        End If

    End Sub
End Class
