Imports System.Reflection
Imports System.Threading

''' <summary>
''' Marks a test. The runner runs every marked method of this assembly in declaration order, on
''' one STA thread, so all tests share the program's default form instances.
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class TestAttribute
    Inherits Attribute
End Class

Public Module Runner
    ''' <summary>
    ''' Runs the tests whose "Class.Method" name contains the first argument (all without one)
    ''' and closes with "N passed, N failed".
    ''' </summary>
    <STAThread>
    Public Function Main(ByVal args As String()) As Integer
        ' The program is written for ru-RU: "step" and SSpinNum expect a decimal comma.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
        Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
        Dim passed, failed As Integer
        For Each t In GetType(Runner).Assembly.GetTypes().OrderBy(Function(x) x.MetadataToken)
            For Each m In t.GetMethods().Where(Function(x) x.GetCustomAttributes(GetType(TestAttribute), False).Length > 0).OrderBy(Function(x) x.MetadataToken)
                Dim name As String = t.Name & "." & m.Name
                If args.Length > 0 AndAlso Not name.Contains(args(0)) Then Continue For
                Try
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                    If Modal.Unexpected <> "" Then Throw New Exception("unexpected dialog: " & Modal.Unexpected)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As Exception
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & If(ex.InnerException, ex).ToString())
                End Try
                Modal.Reset()
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' A dialog that showed a message box owns that box; Mono's finalizer of the dialog, run at
        ' exit, lays the dialog out after its fonts are freed. The default forms are disposed here.
        Dim forms As Object = Global.WindowsApplication1.My.MyProject.Forms
        For Each f In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            If GetType(Form).IsAssignableFrom(f.FieldType) AndAlso f.GetValue(forms) IsNot Nothing Then CType(f.GetValue(forms), Form).Dispose()
        Next
        Return If(failed = 0, 0, 1)
    End Function
End Module

Public Module Assert
    Public Sub IsTrue(ByVal condition As Boolean, ByVal message As String)
        If Not condition Then Throw New Exception(message)
    End Sub

    Public Sub AreEqual(ByVal expected As Object, ByVal actual As Object, Optional ByVal message As String = "")
        If Not Object.Equals(expected, actual) Then Throw New Exception(message & " expected <" & CStr(expected) & "> but was <" & CStr(actual) & ">")
    End Sub
End Module

''' <summary>
''' Answers the program's modal dialogs and message boxes, which run their own message loop on
''' the test thread: queued answers are tried in order on every visible form. A modal form left
''' unanswered for five seconds is cancelled and reported.
''' </summary>
Public Module Modal
    Private ReadOnly Pending As New List(Of Func(Of Form, Boolean))
    Private WithEvents Tmr As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
    Private Waited As Integer
    Public LastMessage As String
    Public Unexpected As String = ""

    ''' <summary>
    ''' Runs action on the next visible form that match accepts.
    ''' </summary>
    Public Sub AnswerWhen(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Pending.Add(Function(f)
                        If Not match(f) Then Return False
                        action(f)
                        Return True
                    End Function)
    End Sub

    ''' <summary>
    ''' Runs action on the next visible form of type T.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal action As Action(Of T))
        AnswerWhen(Function(f) TypeOf f Is T, Sub(f) action(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Closes the next message box with result and keeps its text in LastMessage.
    ''' </summary>
    Public Sub AnswerMessage(ByVal result As DialogResult)
        AnswerWhen(AddressOf IsMessageBox, Sub(f)
                                               LastMessage = MessageText(f)
                                               f.DialogResult = result
                                           End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next open or save file dialog with path, or cancels it when path is Nothing.
    ''' </summary>
    Public Sub AnswerFile(ByVal path As String)
        AnswerWhen(Function(f) f.GetType().Name = "DialogForm",
                   Sub(f)
                       If path Is Nothing Then
                           f.DialogResult = DialogResult.Cancel
                           Exit Sub
                       End If
                       Dim label As Control = f.Controls.Cast(Of Control)().First(Function(c) c.Text = "File name:")
                       f.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First().Text = path
                       f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                   End Sub)
    End Sub

    Public ReadOnly Property Unanswered As Integer
        Get
            Return Pending.Count
        End Get
    End Property

    Public Sub Reset()
        Pending.Clear()
        Unexpected = ""
        LastMessage = Nothing
    End Sub

    Private Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' The message box keeps its text in a private field; the caption is the form's Text.
    ''' </summary>
    Private Function MessageText(ByVal f As Form) As String
        For Each fi In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text") Then Return CStr(fi.GetValue(f))
        Next
        Return f.Text
    End Function

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        If Pending.Count > 0 Then
            For Each f In forms
                If Pending(0)(f) Then
                    Pending.RemoveAt(0)
                    Waited = 0
                    Exit Sub
                End If
            Next
        End If
        Dim open As Form = forms.FirstOrDefault(Function(f) f.Modal OrElse IsMessageBox(f))
        If open Is Nothing Then
            Waited = 0
        Else
            Waited += 1
            If Waited > 100 Then
                Unexpected &= open.GetType().Name & " " & MessageText(open) & "; "
                open.DialogResult = DialogResult.Cancel
                Waited = 0
            End If
        End If
    End Sub
End Module
