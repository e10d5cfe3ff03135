Imports System.IO

Namespace Utilidades
''' <summary>
''' What Serializer offers: objects to and from files, streams and bytes, as XML or binary.
''' </summary>
Friend Interface ISerializer
	''' <summary>
	''' Writes obj to fileName in the form that format chooses; DeSerialize takes the same kind of
	''' format argument to read a file back as T.
	''' </summary>
	Sub Serialize(Of T)(fileName As String, obj As T, format As SerializeFormat)
	Function DeSerialize(Of T)(fileName As String, format As SerializeFormat) As T
	Sub XMLSerialize(Of T)(fileName As String, obj As T)
	Function XMLDeSerialize(Of T)(fileName As String) As T
	''' <summary>
	''' The XML forms can also stay in memory: as a stream, as a byte array, and as bytes read back
	''' into T.
	''' </summary>
	Function XMLSerializeToStream(Of T)(obj As T) As MemoryStream
	Function XMLSerializeToByteArray(Of T)(obj As T) As Byte()
	Function XMLDeSerializeFromBytes(Of T)(Data As Byte()) As T
	''' <summary>
	''' The binary forms take any Object to write, and name the type T only when reading back from a
	''' file, bytes or a stream.
	''' </summary>
	Sub BinarySerialize(fileName As String, obj As Object)
	Function BinarySerializeToStream(obj As Object) As MemoryStream
	Function BinarySerializeToByteArray(obj As Object) As Byte()
	Function BinaryDeserialize(Of T)(fileName As String) As T
	Function BinaryDeserializeFromByteArray(Of T)(data As Byte()) As T
	Function BinaryDeserializeFromStream(Of T)(fs As Stream) As T
End Interface

''' <summary>
''' The forms that Serialize and DeSerialize accept as their format argument.
''' </summary>
Friend Enum SerializeFormat
	XML
	SOAP
	Binary
End Enum
End Namespace
