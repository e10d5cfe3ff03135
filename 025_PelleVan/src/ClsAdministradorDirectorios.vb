''' <summary>
''' Exposes a numbered set of directory entries whose name, path and extension are stored in the
''' AdministradorDirectorios section of the Notaruta ini. That ini is reached through the
''' ClsInisNotarnet of the ClsCarpetasENotarnet passed to the constructor. The default indexer
''' creates one ClsAdministradorDirectorios_Entrada per id on first request and caches it, so
''' repeated lookups return the same object. An entry holds no values of its own: every property
''' access reads or writes the ini directly, under DirName, DirPath or DirExt followed by the id.
''' </summary>
Public Class ClsAdministradorDirectorios
   Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)
      _carpetasENotarnet = carpetasENotarnet
   End Sub

   Private _carpetasENotarnet As ClsCarpetasENotarnet
   ''' <summary>
   ''' Cache of entries keyed by the integer value of the enum; it grows only through the indexer
   ''' and never removes entries.
   ''' </summary>
   Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

   Default Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
      Get
         ' Lazy creation: the first access for an id builds the entry and later accesses reuse it;
         ' the enum index is widened to Integer for the key.
         If (_Entradas.ContainsKey(idx)) = False Then
            _Entradas.Add(idx, New ClsAdministradorDirectorios_Entrada(Me, idx))
         End If
         Return _Entradas(idx)
      End Get

   End Property



   ''' <summary>
   ''' One value shared by all entries, stored under the UsedFlag key; a missing key reads as an
   ''' empty string.
   ''' </summary>
   Public Property UsedFlag() As String
      Get
         Return InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
      End Get
      Set(ByVal value As String)
         InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
      End Set
   End Property

   <System.Runtime.InteropServices.ComVisible(False)> _
  Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
      Get
         Return _carpetasENotarnet.InisNotarnet
      End Get
   End Property
End Class

Public Class ClsAdministradorDirectorios_Entrada
   Private _AdmDir As ClsAdministradorDirectorios
   Private _Id As Integer
   Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
      _AdmDir = admDir
      _Id = id

   End Sub

   Public Property Nombre() As String
      Get
         ' The key is built by appending the id, so id 3 reads DirName3; a missing key returns an
         ' empty string.
         Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" & _Id, "")
      End Get
      Set(ByVal value As String)
         _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" & _Id, value)
      End Set
   End Property

   Public Property Path() As String
      Get
         Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" & _Id, "")

      End Get
      Set(ByVal value As String)
         _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" & _Id, value)
      End Set
   End Property

   Public Property Extension() As String
      Get
         Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" & _Id, "")
      End Get
      Set(ByVal value As String)
         _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" & _Id, value)
      End Set
   End Property

   Public ReadOnly Property EsFija() As Boolean
      Get
         ' True only when the id equals one of the values defined in AdmDirDirectoriosFijos; an
         ' entry built through the public constructor with any other id reports False.
         For Each id As Integer In [Enum].GetValues(GetType(AdmDirDirectoriosFijos))
            If _Id = id Then
               Return True
            End If
         Next
         Return False
      End Get
   End Property

End Class
