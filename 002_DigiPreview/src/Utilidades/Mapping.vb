Imports System.Reflection

Namespace Utilidades
''' <summary>
''' Usado para mapear objetos LINQ con entidades
''' </summary>
Public Module Mapping

	''' <summary>
	''' Besides primitives and enums, only these exact types are copied: an Integer? property is
	''' mapped, but Decimal, Double? or a nested object is skipped, since Decimal is not primitive
	''' and the check uses exact type equality.
	''' </summary>
	Private MapeableTypes As New List(Of Type) From {GetType(String), GetType(Date), GetType(Integer?), GetType(Date?)}

	''' <summary>
	''' Fills the caller's target in place and returns that same instance; both parameters are
	''' untyped, so any pair of objects is accepted.
	''' </summary>
	Public Function GenericMapping(ByVal fromObject, ByVal ToObject)
		CopyProperties(fromObject, ToObject, New List(Of String))

		Return ToObject
	End Function

	Public Function GenericMapping(Of T)(fromObject) As T
		Dim instance As T = Activator.CreateInstance(Of T)()
		CopyProperties(fromObject, instance, New List(Of String))
		Return instance
	End Function

	''' <summary>
	''' The exclusion test is case-sensitive, so only a property named exactly Id keeps its target
	''' value; one named ID is still copied.
	''' </summary>
	Public Function GenericMappingWhithoutID(ByVal fromObject, ByVal ToObject)
		CopyProperties(fromObject, ToObject, New List(Of String) From {"Id"})

		Return ToObject
	End Function

	''' <summary>
	''' AsOrdered keeps the results in source order, and the For Each body runs on the calling
	''' thread, so the Add calls on the list are not concurrent.
	''' </summary>
	Public Function GenericMappingList(Of T, Y As New)(lstFrom As IEnumerable(Of T)) As List(Of Y)
		Dim retorno As New List(Of Y)

		For Each entity In lstFrom.AsParallel.AsOrdered
			Dim entityTO As New Y()
			entityTO = GenericMapping(entity, entityTO)

			retorno.Add(entityTO)
		Next
		Return retorno
	End Function

	Public Function GenericMappingList2(Of T, Y)(lstFrom As IEnumerable(Of T)) As List(Of Y)
		Dim retorno As New List(Of Y)

		For Each entity In lstFrom.AsParallel.AsOrdered
			Dim entityTO As Y = Activator.CreateInstance(Of Y)()
			entityTO = GenericMapping(entity, entityTO)

			retorno.Add(entityTO)
		Next
		Return retorno
	End Function

	''' <summary>
	''' For each eligible source property, scans the target's eligible properties for the first name
	''' that is equal ignoring case and assigns the value. Names with no match are ignored. SetValue
	''' throws if the types differ, for example Integer into a String property, or if the target
	''' property is read-only.
	''' </summary>
	Private Sub CopyProperties(fromObject As Object, ToObject As Object, excludedProperties As IEnumerable(Of String))

		' A String source also fails here, because String implements IEnumerable.
		If TypeOf fromObject Is System.Collections.IEnumerable OrElse TypeOf fromObject Is System.Collections.ICollection Then
			' fromObject is a Collection
			Throw New ArgumentException("CopyProperties no admite colecciones")
		End If

		Dim FromFields As PropertyInfo() = fromObject.[GetType]().GetProperties()
		Dim toFields As PropertyInfo() = ToObject.[GetType]().GetProperties()

		If FromFields Is Nothing Then
			Throw New Exception("Generic Mapping: FromFields is null")
		End If

		If toFields Is Nothing Then
			Throw New Exception("Generic Mapping: toFields is null")
		End If

		For Each fromField As PropertyInfo In FromFields.Where(Function(p) ((p.PropertyType.IsPrimitive) OrElse (MapeableTypes.Contains(p.PropertyType))) OrElse p.PropertyType.IsEnum)
			If excludedProperties.Contains(fromField.Name) Then
				Continue For
			End If

			Dim fromColumn As PropertyInfo = fromField
			For Each toField As PropertyInfo In toFields.Where(Function(p) ((p.PropertyType.IsPrimitive) OrElse (MapeableTypes.Contains(p.PropertyType))) OrElse p.PropertyType.IsEnum)
				If excludedProperties.Contains(toField.Name) Then
					Continue For
				End If

				Dim toColumn As PropertyInfo = toField
				If fromColumn.Name.ToUpperInvariant() = toColumn.Name.ToUpperInvariant() Then
					toColumn.SetValue(ToObject, fromColumn.GetValue(fromObject, Nothing), Nothing)
					Exit For
				End If
			Next
		Next
	End Sub
End Module
End Namespace
