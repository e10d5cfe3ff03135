''' <summary>
''' Exposes to COM an FTP helper that uploads a local file to a server or downloads one to a local
''' path by forwarding every call to one inner _obj. Callers of the 2.0.1 interface pass a
''' System.Uri, while callers of the 3.0.x interfaces pass a string URL. Each call lands on the
''' matching public overload, which hands its arguments to _obj unchanged. Success comes back as the
''' Boolean result, and any error text is written into the ByRef strMensajeError. TimeOut is held on
''' that same _obj instance rather than in this class.
''' </summary>
<ComClass(ClsFtp.ClassId, ClsFtp.InterfaceId, ClsFtp.EventsId)>
Public Class ClsFtp
    Implements IBelneTro.ClsFtp
    Implements IVelraNo_3_0_0.IFtp
    Implements IVelraNo_3_0_1.IFtp
    Implements IVelraNo_3_0_2.IFtp

#Region "Compatibilidad 2.0.1"
    Public Const ClassId As String = "a5c7e2d8-664c-482e-b4a6-9489941be97b"
    Public Const EventsId As String = "688ee4c1-71f0-48a2-8e3a-f1eb376e5bf2"
    Public Const InterfaceId As String = "fa40d1e8-bd62-47b9-aa9a-22faab506bdc"

    ''' <summary>
    ''' Because uri is typed System.Uri, overload resolution sends this call to the Uri overload of
    ''' DownloadFromFtp, not the string one.
    ''' </summary>
    Public Function DownloadFromFtp_2_0_1(uri As System.Uri, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean Implements IBelneTro.ClsFtp.DownloadFromFtp
        Return DownloadFromFtp(uri, strPath, strMensajeError, strUsuario, strPassword)
    End Function

    ''' <summary>
    ''' Upload takes the local path first and the destination second, the reverse of download.
    ''' Credentials are required here, unlike the optional ones on download.
    ''' </summary>
    Public Function Upload2Ftp_2_0_1(strPath As String, uri As System.Uri, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean Implements IBelneTro.ClsFtp.Upload2Ftp
        Return Upload2Ftp(strPath, uri, strUsuario, strPassword, strMensajeError)
    End Function

    ''' <summary>
    ''' This field is initialised when the object is built even though it is declared inside this
    ''' region, so every member, including TimeOut, can use it from the start.
    ''' </summary>
    Private _obj As New VelraNo.ClsFtp
#End Region

#Region "Compatibilidad 3.0.0"
    ''' <summary>
    ''' No field backs this property; reads and writes go straight to _obj, the same instance that
    ''' performs the transfers.
    ''' </summary>
    Public Property TimeOut As Integer
        Get
            Return _obj.TimeOut
        End Get
        Set(value As Integer)
            _obj.TimeOut = value
        End Set
    End Property

    Public Function Upload2Ftp(strPath As String, strUrl As String, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean
        Return _obj.Upload2Ftp(strPath, strUrl, strUsuario, strPassword, strMensajeError)
    End Function
    Public Function Upload2Ftp(strPath As String, uri As System.Uri, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean
        Return _obj.Upload2Ftp(strPath, uri, strUsuario, strPassword, strMensajeError)
    End Function

    ''' <summary>
    ''' Omitted credentials reach _obj as empty strings, and this layer checks neither them nor the
    ''' URL.
    ''' </summary>
    Public Function DownloadFromFtp(strUrl As String, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean
        Return _obj.DownloadFromFtp(strUrl, strPath, strMensajeError, strUsuario, strPassword)
    End Function
    Public Function DownloadFromFtp(uri As System.Uri, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean
        Return _obj.DownloadFromFtp(uri, strPath, strMensajeError, strUsuario, strPassword)
    End Function
#End Region
#Region "IVelraNo_3_0_0.IFtp"
    ''' <summary>
    ''' Every 3.0.x interface uses the string-URL overloads, so any parsing of the URL happens in
    ''' _obj rather than here.
    ''' </summary>
    Public Function DownloadFromFtp_3_0_0(strUrl As String, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean Implements IVelraNo_3_0_0.IFtp.DownloadFromFtp
        Return DownloadFromFtp(strUrl, strPath, strMensajeError, strUsuario, strPassword)
    End Function

    Public Function Upload2Ftp_3_0_0(strPath As String, strUrl As String, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean Implements IVelraNo_3_0_0.IFtp.Upload2Ftp
        Return Upload2Ftp(strPath, strUrl, strUsuario, strPassword, strMensajeError)
    End Function
#End Region

#Region "IVelraNo_3_0_1.IFtp"
    ''' <summary>
    ''' This region does the same string-URL forwarding as the 3.0.0 region. strMensajeError stays
    ''' ByRef through each hop, so the message reaches the original caller.
    ''' </summary>
    Public Function DownloadFromFtp_3_0_1(strUrl As String, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean Implements IVelraNo_3_0_1.IFtp.DownloadFromFtp
        Return DownloadFromFtp(strUrl, strPath, strMensajeError, strUsuario, strPassword)
    End Function

    Public Function Upload2Ftp_3_0_1(strPath As String, strUrl As String, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean Implements IVelraNo_3_0_1.IFtp.Upload2Ftp
        Return Upload2Ftp(strPath, strUrl, strUsuario, strPassword, strMensajeError)
    End Function
#End Region

#Region "IVelraNo_3_0_2.IFtp"
    ''' <summary>
    ''' This region mirrors 3.0.1 exactly. Any signature change to the public overloads must be
    ''' repeated in all three versioned regions.
    ''' </summary>
    Public Function DownloadFromFtp_3_0_2(strUrl As String, strPath As String, ByRef strMensajeError As String, Optional strUsuario As String = "", Optional strPassword As String = "") As Boolean Implements IVelraNo_3_0_2.IFtp.DownloadFromFtp
        Return DownloadFromFtp(strUrl, strPath, strMensajeError, strUsuario, strPassword)
    End Function

    Public Function Upload2Ftp_3_0_2(strPath As String, strUrl As String, strUsuario As String, strPassword As String, ByRef strMensajeError As String) As Boolean Implements IVelraNo_3_0_2.IFtp.Upload2Ftp
        Return Upload2Ftp(strPath, strUrl, strUsuario, strPassword, strMensajeError)
    End Function
#End Region
End Class
