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
        Return DeepCopy(obj, New Dictionary(Of Object, Object)(New ReferenceComparer()))
    End Function
    Private Shared Function DeepCopy(ByVal obj As Object, ByVal copies As Dictionary(Of Object, Object)) As Object
        If obj Is Nothing Then
            Return Nothing
        End If
        If copies.ContainsKey(obj) Then Return copies(obj)
        Dim objType As Type = obj.GetType()
        Dim result As Object
        If objType.IsArray Then
            Dim source As Array = CType(obj, Array)
            ' The copy starts as a shallow clone with the same element type, shape and bounds,
            ' and each element is then replaced. For example, a three-item source gives a copy
            ' with indices 0 to 2.
            Dim copy As Array = CType(source.Clone(), Array)
            copies(obj) = copy
            Dim first As Integer = 0
            Dim last As Integer = source.Length - 1
            Dim index As Integer = first
            Do While index <= last
                Dim at As Integer() = IndicesOf(source, index)
                copy.SetValue(DeepCopy(source.GetValue(at), copies), at)
                index += 1
            Loop
            result = copy
        ElseIf objType Is GetType(String) Then
            ' Strings are immutable, so sharing the instance is enough.
            result = obj
        ElseIf objType.IsClass Then
            Dim fields As FieldInfo() = AllFields(objType)
            ' Activator.CreateInstance needs a parameterless constructor on the runtime type.
            Dim instance As Object = Activator.CreateInstance(obj.GetType())
            copies(obj) = instance
            For Each field As FieldInfo In fields
                Dim value = field.GetValue(obj)
                ' Null fields are skipped, so the new instance keeps whatever value its
                ' constructor gave them.
                If value Is Nothing Then Continue For
                field.SetValue(instance, DeepCopy(value, copies))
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
        Return CloneRecursive(obj, New Dictionary(Of Object, Object)(New ReferenceComparer()))
    End Function
    Private Shared Function CloneRecursive(ByVal obj As Object, ByVal visited As Dictionary(Of Object, Object)) As Object
        If obj Is Nothing Then
            Return Nothing
        End If
        If visited.ContainsKey(obj) Then Return visited(obj)
        Dim objType As Type = obj.GetType()
        If objType.IsArray Then
            Dim source As System.Array = CType(obj, System.Array)
            Dim copy As System.Array = CType(source.Clone(), System.Array)
            visited(obj) = copy
            Dim first As Integer = 0
            Dim last As Integer = source.Length - 1
            Dim index As Integer = first
            Do While index <= last
                Dim at As Integer() = IndicesOf(source, index)
                copy.SetValue(CloneRecursive(source.GetValue(at), visited), at)
                index += 1
            Loop
            Return copy
        ElseIf objType Is GetType(String) Then
            Return obj
        ElseIf objType.IsClass Then
            Dim fields As FieldInfo() = objType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
            visited(obj) = obj
            For Each field As FieldInfo In fields
                Dim value = field.GetValue(obj)
                If value Is Nothing Then Continue For
                ' The recursive call runs before the comparison, so nested objects are cleared
                ' before their parent compares this field's ToString with the marker.
                If CloneRecursive(value, visited).ToString() = "Windows.Forms.Control, Accessibility" Then field.SetValue(obj, Nothing)
            Next
            Return obj
        ElseIf objType.IsValueType Then
            Return obj
        Else
            Throw New ArgumentException("Unknown type.")
        End If
    End Function
#End Region

    Private Shared Function IndicesOf(ByVal source As Array, ByVal flat As Integer) As Integer()
        Dim indices(source.Rank - 1) As Integer
        For dimension As Integer = source.Rank - 1 To 0 Step -1
            indices(dimension) = source.GetLowerBound(dimension) + flat Mod source.GetLength(dimension)
            flat \= source.GetLength(dimension)
        Next
        Return indices
    End Function

    Private Shared Function AllFields(ByVal objType As Type) As FieldInfo()
        Dim list As New List(Of FieldInfo)()
        Dim current As Type = objType
        Do While current IsNot Nothing
            list.AddRange(current.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly))
            current = current.BaseType
        Loop
        Return list.ToArray()
    End Function

    Private NotInheritable Class ReferenceComparer
        Implements IEqualityComparer(Of Object)
        Public Overloads Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function
        Public Overloads Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            Return System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj)
        End Function
    End Class

End Class
End Namespace
