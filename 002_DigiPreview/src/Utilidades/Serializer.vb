Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization

Namespace Utilidades
Friend Class Serializer
	Implements ISerializer

	''' <summary>
	''' SOAP throws NotImplementedException; a format value outside the three cases is ignored and
	''' writes nothing.
	''' </summary>
	Public Sub Serialize(Of T)(fileName As String, obj As T, format As SerializeFormat) Implements ISerializer.Serialize
		Select Case format
			Case SerializeFormat.XML
				XMLSerialize(fileName, obj)
			Case SerializeFormat.SOAP
				Throw New NotImplementedException()
			Case SerializeFormat.Binary
				BinarySerialize(fileName, obj)
		End Select
	End Sub

	''' <summary>
	''' An unlisted format returns Nothing, which for a value type T is its default, such as 0 for
	''' Integer.
	''' </summary>
	Public Function DeSerialize(Of T)(fileName As String, format As SerializeFormat) As T Implements ISerializer.DeSerialize
		Select Case format
			Case SerializeFormat.XML
				Return XMLDeSerialize(Of T)(fileName)
			Case SerializeFormat.SOAP
				Throw New NotImplementedException()
			Case SerializeFormat.Binary
				Return BinaryDeserialize(Of T)(fileName)
			Case Else
				Return Nothing
		End Select
	End Function

#Region "XML"
	''' <summary>
	''' StreamWriter creates or overwrites the file as UTF-8 text, and Using closes it so the XML is
	''' flushed before returning.
	''' </summary>
	Public Sub XMLSerialize(Of T)(fileName As String, obj As T) Implements ISerializer.XMLSerialize
		Dim xs As New XmlSerializer(GetType(T))

		Using wr As New StreamWriter(fileName)
			xs.Serialize(wr, obj)
		End Using
	End Sub

	''' <summary>
	''' Read with the same T that was used to write, otherwise Deserialize throws
	''' InvalidOperationException because the root element does not match.
	''' </summary>
	Public Function XMLDeSerialize(Of T)(fileName As String) As T Implements ISerializer.XMLDeSerialize
		Dim xs As New XmlSerializer(GetType(T))
		Dim f As T

		Using rd As New StreamReader(fileName)
			f = DirectCast(xs.Deserialize(rd), T)
		End Using

		Return f
	End Function

	''' <summary>
	''' The returned stream is left positioned at its end, so a caller reading it must reset
	''' Position to 0 first; the caller owns and disposes it.
	''' </summary>
	Public Function XMLSerializeToStream(Of T)(obj As T) As MemoryStream Implements ISerializer.XMLSerializeToStream
		Dim xs As New XmlSerializer(GetType(T))

		Dim stream As New MemoryStream()

		xs.Serialize(stream, obj)

		Return stream
	End Function

	Public Function XMLSerializeToByteArray(Of T)(obj As T) As Byte() Implements ISerializer.XMLSerializeToByteArray
		' ToArray copies the whole content regardless of Position, so no rewind is needed here.
		Return XMLSerializeToStream(obj).ToArray()
	End Function

	Public Function XMLDeSerializeFromBytes(Of T)(Data As Byte()) As T Implements ISerializer.XMLDeSerializeFromBytes
		Dim xs As New XmlSerializer(GetType(T))
		Dim obj As T

		Dim rd As New MemoryStream(Data)

		obj = DirectCast(xs.Deserialize(rd), T)
		rd.Close()

		Return obj
	End Function

#End Region

#Region "BinNaryFile"

	''' <summary>
	''' FileMode.Create truncates any existing file; BinaryFormatter throws SerializationException
	''' if obj or any object it references is not marked Serializable.
	''' </summary>
	Public Sub BinarySerialize(fileName As String, obj As Object) Implements ISerializer.BinarySerialize
		Using fs As New FileStream(fileName, FileMode.Create)

			Dim formatter As New BinaryFormatter()

			formatter.Serialize(fs, obj)
		End Using
	End Sub

	''' <summary>
	''' As with the XML version, the stream comes back positioned at its end.
	''' </summary>
	Public Function BinarySerializeToStream(obj As Object) As MemoryStream Implements ISerializer.BinarySerializeToStream
		Dim fs As New MemoryStream()

		Dim formatter As New BinaryFormatter()

		formatter.Serialize(fs, obj)

		Return fs
	End Function

	Public Function BinarySerializeToByteArray(obj As Object) As Byte() Implements ISerializer.BinarySerializeToByteArray
		Return BinarySerializeToStream(obj).ToArray()
	End Function

	''' <summary>
	''' FileMode.Open throws if the file is missing, and DirectCast throws InvalidCastException when
	''' the stored object is not a T.
	''' </summary>
	Public Function BinaryDeserialize(Of T)(fileName As String) As T Implements ISerializer.BinaryDeserialize
		Dim obj As T
		Using fs As New FileStream(fileName, FileMode.Open)

			Dim formatter As New BinaryFormatter()

			obj = DirectCast(formatter.Deserialize(fs), T)
		End Using


		Return obj
	End Function

	Public Function BinaryDeserializeFromByteArray(Of T)(data As Byte()) As T Implements ISerializer.BinaryDeserializeFromByteArray
		Dim formatter As New BinaryFormatter()

		Dim fs As New MemoryStream(data)

		Dim obj As T = DirectCast(formatter.Deserialize(fs), T)
		fs.Close()

		Return obj

	End Function

	''' <summary>
	''' Reads from the stream's current position and does not close it; the caller keeps ownership.
	''' </summary>
	Public Function BinaryDeserializeFromStream(Of T)(fs As Stream) As T Implements ISerializer.BinaryDeserializeFromStream
		Dim formatter As New BinaryFormatter()

		Return CType(formatter.Deserialize(fs), T)
	End Function

#End Region

End Class
End Namespace
