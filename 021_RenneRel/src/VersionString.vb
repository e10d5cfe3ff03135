''' <summary>
''' Exposes version-string comparison and file version lookup to COM by forwarding each call to one
''' VelraNo.ClsVersionString made in the constructor. Comparar returns an Integer, and the six
''' comparison methods return Boolean. Every comparison takes its two strings in the same order, and
''' parsing rules and result meaning come from VelraNo.ClsVersionString. The two lookup methods take
''' a file path and return text.
''' </summary>
<ComClass(VersionString.ClassId, VersionString.InterfaceId, VersionString.EventsId)>
Public Class VersionString

  ''' <summary>
  ''' These are public constants so the ComClass attribute above can refer to them. Changing any of
  ''' them changes the identity that COM clients register and bind to.
  ''' </summary>
  Public Const ClassId As String = "c3125466-5748-4f64-9450-2a6bce34daaa"
  Public Const InterfaceId As String = "e8dbca3d-badf-432c-b7e1-2e4798af7997"
  Public Const EventsId As String = "353c19eb-b8b2-486b-a78d-4fcce32c0a42"

  ''' <summary>
  ''' This is created once per wrapper and never replaced, so every call uses the same instance.
  ''' </summary>
  Private _obj As VelraNo.ClsVersionString
  Public Sub New()
    _obj = New VelraNo.ClsVersionString()
  End Sub

  Public Function Comparar(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer
    Return _obj.Comparar(strVersion1, strVersion2)
  End Function

  Public Function MenorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.MenorQue(strVersion1, strVersion2)
  End Function


  Public Function MayorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.MayorQue(strVersion1, strVersion2)
  End Function

  Public Function MenorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.MenorIgualQue(strVersion1, strVersion2)
  End Function

  Public Function MayorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.MayorIgualQue(strVersion1, strVersion2)
  End Function

  Public Function IgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.IgualQue(strVersion1, strVersion2)
  End Function

  Public Function DistintoDe(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
    Return _obj.DistintoDe(strVersion1, strVersion2)
  End Function

  ''' <summary>
  ''' This is separate from GetFileVersion because a file's product version and file version can
  ''' differ.
  ''' </summary>
  Public Function GetProductVersion(ByVal strFilePath As String) As String
    Return _obj.GetProductVersion(strFilePath)
  End Function


  Public Function GetFileVersion(ByVal strFilePath As String) As String
    Return _obj.GetFileVersion(strFilePath)
  End Function
End Class
