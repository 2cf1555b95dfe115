Imports System.Reflection

''' <summary>
''' Runs every public Sub of the classes named *Tests on this one STA thread, as the program's own
''' forms need, and closes the message boxes the program shows, keeping their text.
''' </summary>
Public Module TestRunner
    Public Messages As New List(Of String)
    ''' <summary>The button the closed message boxes answer with.</summary>
    Public Answer As DialogResult = DialogResult.Cancel
    ''' <summary>The buttons the next message boxes answer with, in turn, before Answer.</summary>
    Public Answers As New Queue(Of DialogResult)
    ''' <summary>The file name typed into the next file dialog ("" keeps the one it proposes); Nothing cancels it.</summary>
    Public FileAnswer As String
    Private started As Boolean
    Private WithEvents boxCloser As New Timer With {.Interval = 100}

    <STAThread()>
    Public Function Main(ByVal args As String()) As Integer
        Dim passed, failed As Integer
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        boxCloser.Start()
        ' The start is tested first; every later class begins with a new project, as the New button makes it.
        For Each t As Type In GetType(TestRunner).Assembly.GetTypes().Where(Function(x) x.IsClass AndAlso x.Name.EndsWith("Tests")).OrderBy(Function(x) If(x.Name = "StartTests", "", x.Name))
            If started Then Satorb2012.My.MyProject.Forms.frmMain.NewProject()
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If args.Length > 0 AndAlso Not (t.Name & "." & m.Name).Contains(args(0)) Then Continue For
                Messages.Clear()
                Answer = DialogResult.Cancel
                Answers.Clear()
                FileAnswer = Nothing
                Try
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    Public Sub Check(ByVal condition As Boolean, ByVal message As String)
        If Not condition Then Throw New Exception("check failed: " & message)
    End Sub

    ''' <summary>The start as the program makes it: the splash loads the models and opens the main window.</summary>
    Public Sub StartProgram()
        If Not started Then
            started = True
            Satorb2012.My.MyProject.Forms.frmFirst.Show()
        End If
        Pump(200)
    End Sub

    ''' <summary>Leaving either time box of a period while its date box holds bad text shows no error box.</summary>
    Public Sub LeaveTimeBesideBadDate(ByVal frm As Form)
        Dim shown As Integer = Messages.Count
        For Each period As String In {"Start", "End"}
            Dim dateBox As Control = frm.Controls.Find("txt" & period & "Date", True)(0)
            Dim kept As String = dateBox.Text
            dateBox.Text = "bad"
            frm.GetType().GetMethod("txt" & period & "Time_Leave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm, EventArgs.Empty})
            dateBox.Text = kept
        Next
        Check(Messages.Count = shown, frm.Name & ": " & String.Join(" | ", Messages))
    End Sub

    ''' <summary>Lets the forms handle their pending messages for ms milliseconds.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While watch.ElapsedMilliseconds < ms
    End Sub

    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f))) & " " & f.Text)
                If f.DialogResult = DialogResult.None Then f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), Answer)
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso TypeOf f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f) Is FileDialog Then
                ' A file dialog: its title is kept; the name is typed and its Open/Save button pressed.
                Dim dialog As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                Messages.Add(f.Text)
                Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                If FileAnswer Is Nothing Then
                    CType(field("cancelButton"), Button).PerformClick()
                Else
                    If FileAnswer <> "" Then CType(field("fileNameComboBox"), ComboBox).Text = FileAnswer
                    FileAnswer = Nothing
                    CType(field("openSaveButton"), Button).PerformClick()
                End If
            End If
        Next
    End Sub
End Module
