Imports System.Runtime.Serialization

''' <summary>
''' Admits, while a model file is read, only the types a saved model holds: the program's own
''' classes and the framework types inside them (primitives, strings, enums, the generic lists and
''' their comparers, bitmaps, fonts, colours and geometry). Any other type in the file stops the
''' read with a SerializationException, so no other code runs from a file.
''' </summary>
Friend Class ModelBinder
    Inherits SerializationBinder

    Private Shared ReadOnly frameworkTypes As String() = {"System.String", "System.Collections.Generic.List`1", _
        "System.Collections.Generic.SortedList`2", "System.Collections.Generic.SortedList`2+KeyList", "System.Collections.Generic.SortedList`2+ValueList", _
        "System.Collections.Generic.Dictionary`2", "System.Collections.Generic.KeyValuePair`2", _
        "System.Collections.Generic.GenericComparer`1", "System.Collections.Generic.ObjectComparer`1", _
        "System.Collections.Generic.GenericEqualityComparer`1", "System.Collections.Generic.ObjectEqualityComparer`1", _
        "System.Drawing.Bitmap", "System.Drawing.Font", "System.Drawing.Color", "System.Drawing.Point", "System.Drawing.PointF", _
        "System.Drawing.Size", "System.Drawing.SizeF", "System.Drawing.Rectangle", "System.Drawing.RectangleF"}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim found As Type = Type.GetType(typeName & ", " & assemblyName)
        If found Is Nothing OrElse Not IsModelType(found) Then
            Throw New SerializationException("The file holds a type that is not part of a model: " & typeName)
        End If
        Return found
    End Function

    Private Shared Function IsModelType(ByVal t As Type) As Boolean
        If t.IsArray Then Return IsModelType(t.GetElementType())
        If t.Assembly Is GetType(ModelData).Assembly OrElse t.IsPrimitive OrElse t.IsEnum Then Return True
        If t.IsGenericType Then
            Return frameworkTypes.Contains(t.GetGenericTypeDefinition().FullName) AndAlso t.GetGenericArguments().All(AddressOf IsModelType)
        End If
        Return frameworkTypes.Contains(t.FullName)
    End Function

End Class
