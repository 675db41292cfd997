' Implements a reflection Binder that picks fields, methods and properties by exact type equality
' rather than by conversion. The constructors fix an optional expected return type and optional
' generic type arguments. When type arguments are present, only generic method definitions are
' considered, and each is closed with those arguments before it is compared. In every selection
' method the first candidate in the array that passes wins, and Nothing comes back when none does.
Imports System.Globalization
Imports System.Reflection

Namespace App.Binding
Friend NotInheritable Class TypeMatchBinder
    Inherits Binder

    Private _returnType As Type
    Private _typeArguments() As Type
    ''' <summary>
    ''' True only when the three-argument constructor got a non-empty type-argument array; it
    ''' decides whether generic definitions or ordinary methods are eligible.
    ''' </summary>
    Private _isGeneric As Boolean

    Public Sub New()

    End Sub

    Public Sub New(ByVal returnType As Type)
        _returnType = returnType
    End Sub

    Public Sub New(ByVal returnType As Type, ByVal typeArguments() As Type)
        _returnType = returnType
        _typeArguments = typeArguments
        _isGeneric = typeArguments IsNot Nothing AndAlso typeArguments.Length <> 0
    End Sub


    ''' <summary>
    ''' Returns the first field whose declared type is exactly the runtime type of value, so a
    ''' String value does not bind to an Object field.
    ''' </summary>
    Public Overrides Function BindToField(ByVal bindingAttr As BindingFlags, ByVal match() As System.Reflection.FieldInfo, ByVal value As Object, ByVal culture As CultureInfo) As System.Reflection.FieldInfo
        For Each field As System.Reflection.FieldInfo In match
            Select Case field.FieldType.Equals(value.GetType())
                Case True
                    Return field
            End Select
        Next
        Return Nothing
    End Function

    Public Overrides Function BindToMethod(ByVal bindingAttr As BindingFlags, ByVal match() As System.Reflection.MethodBase, ByRef args() As Object, ByVal modifiers() As System.Reflection.ParameterModifier, ByVal culture As System.Globalization.CultureInfo, ByVal names() As String, <System.Runtime.InteropServices.Out()> ByRef state As Object) As System.Reflection.MethodBase
        ' Arguments are never reordered here, so state stays Nothing and ReorderArgumentArray has
        ' nothing to undo.
        state = Nothing
        For Each candidate As System.Reflection.MethodBase In match
            Select Case _isGeneric = candidate.IsGenericMethodDefinition
                Case True
                    Dim parameters() As ParameterInfo
                    Select Case _isGeneric
                        Case True
                            Try
                                ' MakeGenericMethod throws when the type arguments break the
                                ' method's arity or constraints; such candidates are skipped
                                ' instead of failing the whole bind.
                                candidate = DirectCast(candidate, MethodInfo).MakeGenericMethod(_typeArguments)
                            Catch
                                Continue For
                            End Try
                    End Select
                    parameters = candidate.GetParameters()
                    ' Unlike SelectMethod, no return-type check applies here; only the exact
                    ' runtime argument types decide.
                    Select Case ArgumentsMatch(parameters, args)
                        Case True
                            Return candidate
                    End Select
                Case Else
                    Continue For
            End Select
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The culture argument is ignored, and only an InvalidCastException becomes Nothing; format or
    ''' overflow errors from Convert.ChangeType still propagate.
    ''' </summary>
    Public Overrides Function ChangeType(ByVal value As Object, ByVal type As Type, ByVal culture As CultureInfo) As Object
        Try
            Return Convert.ChangeType(value, type)
        Catch ex As InvalidCastException
            Return Nothing
        End Try
    End Function
    Public Overrides Sub ReorderArgumentArray(ByRef args() As Object, ByVal state As Object)

    End Sub
    Public Overrides Function SelectMethod(ByVal bindingAttr As BindingFlags, ByVal match() As System.Reflection.MethodBase, ByVal types() As Type, ByVal modifiers() As System.Reflection.ParameterModifier) As System.Reflection.MethodBase
        For Each candidate As System.Reflection.MethodBase In match
            Dim parameters() As ParameterInfo

            Select Case _isGeneric <> candidate.IsGenericMethodDefinition
                Case True
                    Continue For
            End Select

            ' A generic binder needs the candidate to declare exactly as many type parameters as
            ' _typeArguments holds before trying to close it.
            Select Case If(_isGeneric, 0, 1)
                Case 0
                    Dim genericArguments() As Type = candidate.GetGenericArguments()
                    Select Case genericArguments.Length <> _typeArguments.Length
                        Case True
                            Continue For
                    End Select
            End Select

            Select Case If(TypeOf candidate Is MethodInfo, 0, 1)
                Case 0
                    Dim method As MethodInfo = DirectCast(candidate, MethodInfo)
                    Select Case _isGeneric
                        Case True
                            Try
                                method = method.MakeGenericMethod(_typeArguments)
                                candidate = method
                            Catch
                                Continue For
                            End Try
                    End Select
                    ' Constructors never reach this block, so the expected return type filters
                    ' only MethodInfo candidates; with no expected type, any return type passes.
                    Select Case _returnType Is Nothing OrElse method.ReturnType.Equals(_returnType)
                        Case False
                            Continue For
                    End Select
            End Select

            parameters = candidate.GetParameters()
            ' Example: with type arguments {Integer} and candidate M(Of T)(x As T), the closed
            ' M(Of Integer) has one Integer parameter, so types {Integer} match but {Long} do not.
            Select Case ParametersMatch(parameters, types)
                Case False
                    Continue For
            End Select

            Return candidate

        Next
        Return Nothing
    End Function
    Public Overrides Function SelectProperty(ByVal bindingAttr As BindingFlags, ByVal match() As System.Reflection.PropertyInfo, ByVal returnType As Type, ByVal indexes() As Type, ByVal modifiers() As System.Reflection.ParameterModifier) As System.Reflection.PropertyInfo
        For Each candidate As System.Reflection.PropertyInfo In match
            ' Uses the returnType argument, not the type given at construction; the property type
            ' and each index parameter type must be exactly equal.
            Select Case candidate.PropertyType.Equals(returnType) AndAlso ParametersMatch(candidate.GetIndexParameters(), indexes)
                Case True
                    Return candidate
            End Select
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Needs equal counts and each argument's runtime type to equal its parameter type, so a
    ''' subclass instance does not match a base-type parameter.
    ''' </summary>
    Private Function ArgumentsMatch(ByVal parameters() As System.Reflection.ParameterInfo, ByVal args() As Object) As Boolean
        If parameters.Length <> args.Length Then
            Return False
        End If
        For index As Integer = 0 To parameters.Length - 1
            If Not parameters(index).ParameterType.Equals(args(index).GetType()) Then
                Return False
            End If
        Next
        Return True
    End Function
    Private Shared Function ParametersMatch(ByVal parameters() As System.Reflection.ParameterInfo, ByVal types() As Type) As Boolean
        If parameters.Length <> types.Length Then
            Return False
        End If
        For index As Integer = 0 To parameters.Length - 1
            If Not parameters(index).ParameterType.Equals(types(index)) Then
                Return False
            End If
        Next
        Return True
    End Function
End Class
End Namespace
