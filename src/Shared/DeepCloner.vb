Imports System.Reflection

Namespace [Shared]
''' <summary>
''' Holds only shared members, and NotInheritable stops it from being used as a base class.
''' </summary>
Friend NotInheritable Class DeepCloner

    ''' <summary>
    ''' Returns a deep copy of a variable; throws an ArgumentNullException if it is nothing.
    ''' </summary>
    ''' <typeparam name="T">The type of the variable to copy.</typeparam>
    ''' <param name="e">The value to copy.</param>
    Public Shared Function CloneAs(Of T)(ByVal e As T) As T
        ' Only the top-level value is rejected here; Nothing values deeper in the object graph
        ' come back as Nothing or are skipped.
        If e Is Nothing Then
            Throw New ArgumentNullException("input")
        End If
        ' DeepCopy returns Object, so its result is cast back to T.
        Return CType(DeepCopy(e), T)
    End Function

#Region "Deep Copy"
    ''' <summary>
    ''' Works recursively: arrays are rebuilt element by element, strings and value types come back
    ''' as they are, and other classes get a new instance whose fields hold copies of the
    ''' original's.
    ''' </summary>
    Private Shared Function DeepCopy(ByVal obj As Object) As Object
        If obj Is Nothing Then
            Return Nothing
        End If
        Dim objType As Type = obj.GetType()
        Dim result As Object
        If objType.IsArray Then
            Dim source As Array = CType(obj, Array)
            ' Gets the element type by removing that character pair from the array's full type
            ' name and passing it to Type.GetType. For example, a three-item source gives a copy
            ' with indices 0 to 2.
            Dim copy As Array = Array.CreateInstance(System.Type.GetType(objType.FullName.Replace((Chr(91) & Chr(93)), String.Empty)), source.Length)
            Dim first As Integer = 0
            Dim last As Integer = source.Length - 1
            Dim index As Integer = first
            Do While index <= last
                copy.SetValue(DeepCopy(source.GetValue(index)), index)
                index += 1
            Loop
            result = copy
        ElseIf objType Is GetType(String) Then
            ' Strings are immutable, so sharing the instance is enough.
            result = obj
        ElseIf objType.IsClass Then
            Dim fields As FieldInfo() = objType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
            ' Activator.CreateInstance needs a parameterless constructor on the runtime type.
            Dim instance As Object = Activator.CreateInstance(obj.GetType())
            For Each field As FieldInfo In fields
                Dim value = field.GetValue(obj)
                ' Null fields are skipped, so the new instance keeps whatever value its
                ' constructor gave them.
                If value Is Nothing Then Continue For
                field.SetValue(instance, DeepCopy(value))
            Next
            result = instance
        ElseIf objType.IsValueType Then
            result = obj
        Else
            Throw New ArgumentException("Unknown type.")
        End If
        Return result
    End Function
    ''' <summary>
    ''' Returns the object it was given, not a copy. It walks arrays and class fields recursively
    ''' and clears, in place, any field whose recursed value has text equal to the marker.
    ''' </summary>
    Public Shared Function CloneRecursive(ByVal obj As Object) As Object
        If obj Is Nothing Then
            Return Nothing
        End If
        Dim objType As Type = obj.GetType()
        If objType.IsArray Then
            Dim source As System.Array = CType(obj, System.Array)
            Dim copy As System.Array = System.Array.CreateInstance(System.Type.GetType(objType.FullName.Replace((Chr(91) & Chr(93)), String.Empty)), source.Length)
            Dim first As Integer = 0
            Dim last As Integer = source.Length - 1
            Dim index As Integer = first
            Do While index <= last
                copy.SetValue(CloneRecursive(source.GetValue(index)), index)
                index += 1
            Loop
            Return copy
        ElseIf objType Is GetType(String) Then
            Return obj
        ElseIf objType.IsClass Then
            Dim fields As FieldInfo() = objType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
            For Each field As FieldInfo In fields
                Dim value = field.GetValue(obj)
                If value Is Nothing Then Continue For
                ' The recursive call runs before the comparison, so nested objects are cleared
                ' before their parent compares this field's ToString with the marker.
                If CloneRecursive(value).ToString() = "Windows.Forms.Control, Accessibility" Then field.SetValue(obj, Nothing)
            Next
            Return obj
        ElseIf objType.IsValueType Then
            Return obj
        Else
            Throw New ArgumentException("Unknown type.")
        End If
    End Function
#End Region

End Class
End Namespace
