Option Explicit On
Option Strict On

''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="T:VelraNo.ClsCarpetas"]'/>
<ComClass(ClsCarpetas.ClassId, ClsCarpetas.InterfaceId, ClsCarpetas.EventsId)> _
Public Class ClsCarpetas
    Implements IBelneTro.ClsCarpetas, IVelraNo_3_0_0.ICarpetas, IVelraNo_3_0_1.ICarpetas, IVelraNo_3_0_2.ICarpetas
    ''' <summary>
    ''' The single inner instance behind every operation in this class. It is created in the
    ''' constructor and never replaced, so all interface versions act on the same object.
    ''' </summary>
    Private _obj As VelraNo.ClsCarpetas

    ''' <summary>
    ''' COM class identifier passed to the ComClass attribute above. COM clients locate the class by
    ''' this GUID, so changing it breaks clients registered against the current value.
    ''' </summary>
    Public Const ClassId As String = "45fd18b3-d04b-4215-a0de-75f3902fd38b"
    ''' <summary>
    ''' COM interface identifier for the class interface that ComClass generates from the public
    ''' members. It must stay stable while the public signatures stay the same.
    ''' </summary>
    Public Const InterfaceId As String = "a49237a8-2fbe-4cbe-b47b-999d638164a0"
    ''' <summary>
    ''' COM events interface identifier required by the ComClass attribute, even though the class
    ''' declares no events.
    ''' </summary>
    Public Const EventsId As String = "a14e81f2-d317-4f31-a4e4-1ea815677042"

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.Existe(System.String)"]'/>
    Public Function Existe_2_0_1(ByVal strPath As String) As Boolean Implements IBelneTro.ClsCarpetas.Existe
        ' Passes strPath through unchanged. Any check on the path, and what happens for an empty
        ' or Nothing value, is left to _obj.
        Return Existe(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioPadre(System.String)"]'/>
    Public Function DirectorioPadre_2_0_1(ByVal strPath As String) As String Implements IBelneTro.ClsCarpetas.DirectorioPadre
        ' The returned string comes from _obj unchanged. No separator or trailing-slash handling
        ' is added here.
        Return DirectorioPadre(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioRaiz(System.String)"]'/>
    Public Function DirectorioRaiz_2_0_1(ByVal strPath As String) As String Implements IBelneTro.ClsCarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioSystem32"]'/>
    Public Function DirectorioSystem32_2_0_1() As String Implements IBelneTro.ClsCarpetas.DirectorioSystem32
        ' Takes no arguments, so the result depends only on what _obj reports for the current
        ' machine.
        Return DirectorioSystem32()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioTemp"]'/>
    Public Function DirectorioTemp_2_0_1() As String Implements IBelneTro.ClsCarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioWindows"]'/>
    Public Function DirectorioWindows_2_0_1() As String Implements IBelneTro.ClsCarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.SeleccionarCarpeta(System.String,System.String)"]'/>
    Public Function SeleccionarCarpeta_2_0_1(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String Implements IBelneTro.ClsCarpetas.SeleccionarCarpeta
        ' Both strings keep their order, title first and initial directory second, all the way
        ' down to _obj.
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

#Region " Creacion "
    ''' <summary>
    ''' Creates the inner object. Every method in the class calls _obj, so an instance built without
    ''' running this constructor could not serve any call.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Exactly one inner object is created per instance of this class. Two instances of this
        ' class therefore do not share an inner object.
        _obj = New VelraNo.ClsCarpetas
    End Sub
#End Region

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.Existe(System.String)"]'/>
    Public Shadows Function Existe(ByVal strPath As String) As Boolean
        ' Returns the Boolean from _obj as is. Any exception raised by _obj reaches the caller,
        ' because nothing here catches it.
        Return _obj.Existe(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioPadre(System.String)"]'/>
    Public Shadows Function DirectorioPadre(ByVal strPath As String) As String
        ' Each public method is the single place where its call reaches _obj. Code that should
        ' apply to every interface version, such as logging or argument checks, belongs in these
        ' methods.
        Return _obj.DirectorioPadre(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioRaiz(System.String)"]'/>
    Public Shadows Function DirectorioRaiz(ByVal strPath As String) As String
        Return _obj.DirectorioRaiz(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioWindows"]'/>
    Public Shadows Function DirectorioWindows() As String
        ' DirectorioWindows, DirectorioTemp and DirectorioSystem32 take no input and only forward
        ' to _obj, so repeated calls return whatever _obj returns each time.
        Return _obj.DirectorioWindows()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioTemp"]'/>
    Public Shadows Function DirectorioTemp() As String
        Return _obj.DirectorioTemp()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioSystem32"]'/>
    Public Shadows Function DirectorioSystem32() As String
        Return _obj.DirectorioSystem32()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.SeleccionarCarpeta(System.String,System.String)"]'/>
    Public Shadows Function SeleccionarCarpeta(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String
        ' The string returned by _obj is passed straight back. What the caller receives when the
        ' user cancels the dialog is therefore decided by _obj alone.
        Return _obj.SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioPadre(System.String)"]'/>
    Public Function DirectorioPadre_3_0_0(ByVal strPath As String) As String Implements IVelraNo_3_0_0.ICarpetas.DirectorioPadre
        ' Calling the public method rather than _obj keeps this version's results identical to
        ' those of the other interfaces for the same path.
        Return DirectorioPadre(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioRaiz(System.String)"]'/>
    Public Function DirectorioRaiz_3_0_0(ByVal strPath As String) As String Implements IVelraNo_3_0_0.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioSystem32"]'/>
    Public Function DirectorioSystem32_3_0_0() As String Implements IVelraNo_3_0_0.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioTemp"]'/>
    Public Function DirectorioTemp_3_0_0() As String Implements IVelraNo_3_0_0.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioWindows"]'/>
    Public Function DirectorioWindows_3_0_0() As String Implements IVelraNo_3_0_0.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.Existe(System.String)"]'/>
    Public Function Existe_3_0_0(ByVal strPath As String) As Boolean Implements IVelraNo_3_0_0.ICarpetas.Existe
        Return Existe(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.SeleccionarCarpeta(System.String,System.String)"]'/>
    Public Function SeleccionarCarpeta_3_0_0(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String Implements IVelraNo_3_0_0.ICarpetas.SeleccionarCarpeta
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioPadre(System.String)"]'/>
    Public Function DirectorioPadre_3_0_1(ByVal strPath As String) As String Implements IVelraNo_3_0_1.ICarpetas.DirectorioPadre
        Return DirectorioPadre(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioRaiz(System.String)"]'/>
    Public Function DirectorioRaiz_3_0_1(ByVal strPath As String) As String Implements IVelraNo_3_0_1.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioSystem32"]'/>
    Public Function DirectorioSystem32_3_0_1() As String Implements IVelraNo_3_0_1.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioTemp"]'/>
    Public Function DirectorioTemp_3_0_1() As String Implements IVelraNo_3_0_1.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioWindows"]'/>
    Public Function DirectorioWindows_3_0_1() As String Implements IVelraNo_3_0_1.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.Existe(System.String)"]'/>
    Public Function Existe_3_0_1(ByVal strPath As String) As Boolean Implements IVelraNo_3_0_1.ICarpetas.Existe
        Return Existe(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.SeleccionarCarpeta(System.String,System.String)"]'/>
    Public Function SeleccionarCarpeta_3_0_1(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String Implements IVelraNo_3_0_1.ICarpetas.SeleccionarCarpeta
        ' Same argument order as the other SeleccionarCarpeta versions: title, then initial
        ' directory.
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioPadre(System.String)"]'/>
    Public Function DirectorioPadre_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.ICarpetas.DirectorioPadre
        Return DirectorioPadre(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioRaiz(System.String)"]'/>
    Public Function DirectorioRaiz_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.ICarpetas.DirectorioRaiz
        Return DirectorioRaiz(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioSystem32"]'/>
    Public Function DirectorioSystem32_3_0_2() As String Implements IVelraNo_3_0_2.ICarpetas.DirectorioSystem32
        Return DirectorioSystem32()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioTemp"]'/>
    Public Function DirectorioTemp_3_0_2() As String Implements IVelraNo_3_0_2.ICarpetas.DirectorioTemp
        Return DirectorioTemp()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.DirectorioWindows"]'/>
    Public Function DirectorioWindows_3_0_2() As String Implements IVelraNo_3_0_2.ICarpetas.DirectorioWindows
        Return DirectorioWindows()
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.Existe(System.String)"]'/>
    Public Function Existe_3_0_2(ByVal strPath As String) As Boolean Implements IVelraNo_3_0_2.ICarpetas.Existe
        ' Returns the same Boolean as Existe_2_0_1, Existe_3_0_0 and Existe_3_0_1 for the same
        ' path, since all four call the one public Existe.
        Return Existe(strPath)
    End Function

    ''' <include file='XDocumentacionComp.xml' path='doc/members/member[@name="M:VelraNo.ClsCarpetas.SeleccionarCarpeta(System.String,System.String)"]'/>
    Public Function SeleccionarCarpeta_3_0_2(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String Implements IVelraNo_3_0_2.ICarpetas.SeleccionarCarpeta
        ' The last forwarding method. Like the others it adds no state and no checks of its own.
        Return SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

End Class
