Imports System.Reflection

''' <summary>
''' Runs the tests' work on a UI thread of their own, answers the modal dialogs that the program
''' opens meanwhile, and reaches the program's private members.
''' </summary>
Friend Module UI
    Private m_host As Form
    Private ReadOnly m_answers As New Queue(Of Action(Of Form))
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Sub New()
        ' The schedule file and the program's other files go to a folder of the tests' own.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(IO.Path.GetTempPath(), "mixplay-tests-" & Process.GetCurrentProcess().Id))
    End Sub

    Private Sub Start()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim thread As New Threading.Thread(Sub()
                                               m_host = New Form()
                                               m_host.CreateControl()
                                               m_host.Handle.ToString()
                                               Dim timer As New Timer With {.Interval = 100}
                                               AddHandler timer.Tick, AddressOf AnswerDialog
                                               timer.Start()
                                               ready.Set()
                                               Application.Run()
                                           End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        ready.WaitOne()
    End Sub

    Friend Sub Run(ByVal work As Action)
        Dim failure As Exception = Nothing
        If m_host Is Nothing Then Start()
        m_host.Invoke(New MethodInvoker(Sub()
                                            Try
                                                work()
                                            Catch ex As Exception
                                                failure = ex
                                            End Try
                                        End Sub))
        m_answers.Clear()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Answers for the next modal dialogs, in the order they open.
    ''' </summary>
    Friend Sub Answer(ByVal ParamArray answers() As Action(Of Form))
        For Each a As Action(Of Form) In answers
            m_answers.Enqueue(a)
        Next
    End Sub

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        If m_answers.Count = 0 Then Return
        Dim dialog As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then dialog = f
        Next
        ' The answer runs from the dialog's message loop, so that the timer goes on answering
        ' the dialogs that the answer itself opens.
        If dialog IsNot Nothing Then dialog.BeginInvoke(m_answers.Dequeue(), dialog)
    End Sub

    ''' <summary>
    ''' Picks files in a folder in a file dialog, or the folder itself in a folder dialog.
    ''' </summary>
    Friend Function Choose(ByVal folder As String, ByVal ParamArray names() As String) As Action(Of Form)
        Return Sub(f)
                   Dim owner As Object = Member(f, "owner")
                   If TypeOf owner Is FolderBrowserDialog Then
                       CType(owner, FolderBrowserDialog).SelectedPath = folder
                       f.DialogResult = DialogResult.OK
                       Return
                   End If
                   Dim name As ComboBox = CType(Member(owner, "fileNameComboBox"), ComboBox)
                   Dim open As Button = CType(Member(owner, "openSaveButton"), Button)
                   If names.Length = 1 Then
                       name.Text = IO.Path.Combine(folder, names(0))
                   Else
                       name.Text = folder
                       open.PerformClick()
                       name.Text = """" & String.Join(""" """, names) & """"
                   End If
                   open.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Closes a dialog: the demo dialog, a message.
    ''' </summary>
    Friend ReadOnly Dismiss As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>
    ''' Lets the program's queued work and timers run for a while.
    ''' </summary>
    Friend Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Clicks a button or menu item of a form by its name.
    ''' </summary>
    Friend Sub Press(ByVal target As Object, ByVal name As String)
        Dim control As Object = Member(target, name)
        If TypeOf control Is MenuItem Then
            CType(control, MenuItem).PerformClick()
        Else
            CType(control, Button).PerformClick()
        End If
    End Sub

    Friend Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(name, Flags)
            If f IsNot Nothing Then Return f.GetValue(target)
            Dim p As PropertyInfo = t.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(target, Nothing)
            t = t.BaseType
        End While
        Throw New MissingMemberException(name)
    End Function

    Friend Function [Call](ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        For Each m As MethodInfo In t.GetMethods(Flags)
            If m.Name = name AndAlso m.GetParameters().Length = args.Length Then
                Dim ps As ParameterInfo() = m.GetParameters()
                Dim fits As Boolean = True
                For i As Integer = 0 To args.Length - 1
                    If args(i) IsNot Nothing AndAlso Not ps(i).ParameterType.IsInstanceOfType(args(i)) Then fits = False
                Next
                If fits Then Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
            End If
        Next
        Throw New MissingMethodException(t.Name, name)
    End Function

    ''' <summary>
    ''' Opens the main window as the program does, on a fresh schedule file, past the demo dialog.
    ''' </summary>
    Friend Function OpenMainWindow(Optional ByVal fresh As Boolean = True) As Dalraria.Mixplay.MainForm
        If fresh AndAlso IO.File.Exists(ScheduleFile) Then IO.File.Delete(ScheduleFile)
        Dim window As New Dalraria.Mixplay.MainForm()
        window.Width = 1000
        window.Height = 750
        Answer(Dismiss)
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    Friend ReadOnly Property ScheduleFile() As String
        Get
            Return String.Format("{0}/Dalraria/MixPlay/{1}.xml", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Environment.UserName)
        End Get
    End Property

    ''' <summary>
    ''' Writes a silent .wav file of the given length.
    ''' </summary>
    Friend Function Wave(ByVal folder As String, ByVal name As String, ByVal seconds As Double) As String
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, name & ".wav")
        Dim samples As Integer = CInt(8000 * seconds)
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + samples * 2) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(samples * 2) : w.Write(New Byte(samples * 2 - 1) {})
        End Using
        Return path
    End Function

    Friend Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "mixplay-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>
    ''' The first control of a type on a form, however deep.
    ''' </summary>
    Friend Function Find(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim inner As T = Find(Of T)(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Runtime.CompilerServices.Extension>
    Friend Function Loaded(ByVal document As Xml.XmlDocument, ByVal file As String) As Xml.XmlDocument
        document.Load(file)
        Return document
    End Function

    ''' <summary>
    ''' Waits for the start of a second, so that a timer of one second started now ticks early
    ''' in each of the seconds that follow.
    ''' </summary>
    Friend Sub AtSecondStart()
        While Now.Millisecond > 100
            Threading.Thread.Sleep(5)
        End While
    End Sub
End Module
