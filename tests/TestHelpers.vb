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
    ''' <summary>
    ''' Answers the calc-sheet data dialog once, as a user pressing Print would, so that a test's
    ''' PrintPage call draws the header instead of asking. general1 is the part's General1 module.
    ''' </summary>
    Public Sub AnswerCalcSheetData(ByVal general1 As Type)
        Dim t As Type = general1.Assembly.GetTypes().First(Function(x) x.Name = "frmCalcSheetData")
        Dim d As Object = Activator.CreateInstance(t)
        d.Show()
        CallPrivate(d, "cmd_print_Click", d, EventArgs.Empty)
        general1.GetField("mCalcSheetData", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, d)
    End Sub

    ''' <summary>Page arguments drawn on a bitmap, for calling a PrintPage handler without a printer.</summary>
    Public Function BitmapPage(ByVal bmp As System.Drawing.Bitmap) As System.Drawing.Printing.PrintPageEventArgs
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
        Return New System.Drawing.Printing.PrintPageEventArgs(g, New System.Drawing.Rectangle(40, 15, 780, 1100), New System.Drawing.Rectangle(0, 0, 827, 1169), New System.Drawing.Printing.PageSettings())
    End Function
End Module
