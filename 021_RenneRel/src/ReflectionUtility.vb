Imports System.Reflection

''' <summary>
''' Copies the plain values (value types and strings) between a library object and its COM-visible
''' twin, property by property, matching them by name. Objects, lists and properties that one side
''' lacks, can't read or can't write are left alone.
''' </summary>
Module ReflectionUtility

    ''' <summary>
    ''' Copies each property whose name and type are the same on both sides.
    ''' </summary>
    Public Sub CopyIntegralPropertiesWithExactNameAndType(source As Object, destination As Object)
        Copiar(source, destination, Function(origen, destino) origen Is destino)
    End Sub

    ''' <summary>
    ''' Copies each property whose name and type name are the same on both sides, so an enum of the
    ''' library goes into the COM enum of the same name by its number.
    ''' </summary>
    Public Sub CopyIntegralPropertiesWithExactNameAndTypeName(source As Object, destination As Object)
        Copiar(source, destination, Function(origen, destino) origen.Name = destino.Name)
    End Sub

    Private Sub Copiar(source As Object, destination As Object, tiposCasan As Func(Of Type, Type, Boolean))
        For Each origen As PropertyInfo In source.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            Dim destino As PropertyInfo = destination.GetType().GetProperty(origen.Name, BindingFlags.Public Or BindingFlags.Instance)
            If destino Is Nothing OrElse Not origen.CanRead OrElse Not destino.CanWrite Then Continue For
            If origen.GetIndexParameters().Length > 0 OrElse destino.GetIndexParameters().Length > 0 Then Continue For
            If Not (origen.PropertyType.IsValueType OrElse origen.PropertyType Is GetType(String)) Then Continue For
            If Not tiposCasan(origen.PropertyType, destino.PropertyType) Then Continue For
            Dim valor As Object = origen.GetValue(source, Nothing)
            If destino.PropertyType.IsEnum Then valor = [Enum].ToObject(destino.PropertyType, valor)
            destino.SetValue(destination, valor, Nothing)
        Next
    End Sub

End Module
