Imports System.Reflection

''' <summary>Calls a form's private event handler the way its event would.</summary>
Public Module TestHelpers
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
        If m Is Nothing Then Throw New MissingMethodException(target.GetType().Name, name)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>A form's member (a control or a field) by name, whatever its access.</summary>
    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = target.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        Dim f As FieldInfo = target.GetType().GetField(name, flags)
        If f Is Nothing Then Throw New MissingMemberException(target.GetType().Name, name)
        Return f.GetValue(target)
    End Function

    Public Sub Click(ByVal target As Object, ByVal handler As String)
        CallPrivate(target, handler, target, EventArgs.Empty)
    End Sub
End Module
