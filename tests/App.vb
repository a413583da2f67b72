Imports System.Reflection

''' <summary>
''' The program as the tests drive it: its own default FormMain, shown once, and its private
''' members reached by name.
''' </summary>
Public Module App
    Public ReadOnly Property Main As FormMain
        Get
            Dim f As FormMain = Global.WindowsApplication1.My.MyProject.Forms.FormMain
            If Not f.Visible Then
                f.Show()
                Pump()
            End If
            Return f
        End Get
    End Property

    ''' <summary>
    ''' Lets queued window messages, timers and Shown run.
    ''' </summary>
    Public Sub Pump(Optional ByVal ms As Integer = 100)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ''' <summary>
    ''' Calls a member of target by name, private ones included.
    ''' </summary>
    Public Function [Call](ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>
    ''' Raises a mouse event ("Down", "Move" or "Up") on ctrl as the control itself does.
    ''' </summary>
    Public Sub Mouse(ByVal ctrl As Control, ByVal kind As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        [Call](ctrl, "OnMouse" & kind, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' Adds an element of type elName to owner at pos the way a user does: the type chosen in
    ''' ElementsPanel, then a click on owner. Returns the new element's wrapper.
    ''' </summary>
    Public Function Place(ByVal elName As String, ByVal owner As Control, ByVal pos As Point) As Object
        Main.ElementsPanel.SelectedNode = Main.ElementsPanel.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = elName)
        If owner Is Main.MainFormPrj Then
            Mouse(owner, "Up", MouseButtons.Left, pos.X, pos.Y)
        Else
            Mouse(owner, "Down", MouseButtons.Left, pos.X, pos.Y)
            Mouse(owner, "Up", MouseButtons.Left, pos.X, pos.Y)
        End If
        Return Main.PropertyGrid1.SelectedObject
    End Function

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>
    ''' Marks every help tip of the output's data\settings.xml as already shown, so the steps
    ''' of a test raise no tip.
    ''' </summary>
    Public Sub SilenceTips()
        Dim path As String = MePath("data\settings.xml")
        Dim doc As XDocument = XDocument.Load(path)
        For Each tip In doc.Root.Element("help").Elements()
            tip.Value = "False"
        Next
        doc.Save(path)
    End Sub

    ''' <summary>
    ''' Closes any open project without saving it and creates a new one of the given edition on
    ''' its default configuration, as FormNewProj's OK does.
    ''' </summary>
    Public Function NewProject(ByVal name As String, ByVal gameId As Integer) As FormMain
        Dim f As FormMain = Main
        f.ProjectSaved = True
        [Call](f, "CloseProject")
        SilenceTips()
        f.PathConfigure = MePath("data\configurations\" & GameidToStr(gameId))
        f.CreateNewProject(name, gameId)
        Return f
    End Function
End Module
