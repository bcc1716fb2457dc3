Imports System.IO
Imports System.Reflection

''' <summary>
''' Runs every public Sub of the modules whose names end in "Tests", under the program's own message
''' loop, and ends with the line "N passed, N failed". Arguments filter the tests by name.
''' </summary>
Module TestRunner

    ''' <summary>Texts of the message boxes the tests closed, oldest first.</summary>
    Public Messages As New List(Of String)
    ''' <summary>Button captions to press in the next message boxes; OK/Yes is pressed when empty.</summary>
    Public Answers As New Queue(Of String)
    ''' <summary>Handles a modal form other than a message box.</summary>
    Public DialogHandler As Action(Of Form)
    ''' <summary>Handles the cancel window (処理中) while it is shown; it is left alone when Nothing.</summary>
    Public CancelHandler As Action(Of Frm0030CANCEL)

    Sub Main(ByVal args As String())
        ' Any web request the start makes is sent to a closed loopback port, so it fails at once.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:9")
        If Environment.GetEnvironmentVariable("TEXCHANGE_TEST_CHILD") = "start" Then
            StartTests.ReportStart()
            Return
        End If
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        For Each t As Type In GetType(TestRunner).Assembly.GetTypes()
            If Not t.Name.EndsWith("Tests") Then Continue For
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                If m.GetParameters().Length > 0 Then Continue For
                If args.Length > 0 AndAlso Not args.Any(Function(a) m.Name.Contains(a)) Then Continue For
                ' A test still running after two minutes is stuck in a dialog: the run ends there.
                Dim name As String = m.Name
                Dim soFar As String = passed & " passed, " & (failed + 1) & " failed"
                Dim watchdog As New Threading.Timer(Sub()
                                                        Console.WriteLine("FAIL " & name & ": timed out" & vbLf & soFar)
                                                        Environment.Exit(1)
                                                    End Sub, Nothing, 120000, Threading.Timeout.Infinite)
                Try
                    FreshStart()
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & m.Name)
                Catch ex As Exception
                    failed += 1
                    Dim inner As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                    Console.WriteLine("FAIL " & m.Name & ": " & inner.ToString())
                End Try
                watchdog.Dispose()
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Environment.Exit(If(failed = 0, 0, 1))
    End Sub

    ''' <summary>Forgets what a previous run left, as a new start of the program would.</summary>
    Sub FreshStart()
        For Each f As String In Directory.GetFiles(Application.StartupPath, PTstrAPPN & "*.xml")
            File.Delete(f)
        Next
        If Directory.Exists(PTstrAPPF & PTstrBKUP) Then Directory.Delete(PTstrAPPF & PTstrBKUP, True)
        My.Forms.Frm0000MAIN = Nothing
        My.Forms.Frm9000SETTING = Nothing
        StrSettings = Nothing
        StrPTs = Nothing
        PstrFile = Nothing
        PTStr拡張子 = PTStr拡張子Def
        Messages.Clear()
        Answers.Clear()
        DialogHandler = Nothing
        CancelHandler = Nothing
    End Sub

    ''' <summary>Writes the settings file the next start reads; the update check stays off.</summary>
    Sub WriteSettings(ByVal ParamArray pairs As String())
        Using w As New StreamWriter(PTstrAPPF & PTstrXml & ".xml", False, New System.Text.UTF8Encoding(False))
            w.Write("<?xml version=""1.0"" encoding=""utf-8""?><TExchangeSetting><最新確認>False</最新確認>")
            For i As Integer = 0 To pairs.Length - 1 Step 2
                w.Write("<" & pairs(i) & ">" & Security.SecurityElement.Escape(pairs(i + 1)) & "</" & pairs(i) & ">")
            Next
            w.Write("</TExchangeSetting>")
        End Using
    End Sub

    ''' <summary>
    ''' Starts the program through Mod0000.Main, runs body on the main window once it is shown,
    ''' then closes the window as a user would. Modal dialogs are answered meanwhile.
    ''' </summary>
    Sub WithMain(ByVal body As Action(Of Frm0000MAIN))
        Dim frm As Frm0000MAIN = My.Forms.Frm0000MAIN
        Dim err As Exception = Nothing
        AddHandler frm.Shown, Sub()
                                  frm.BeginInvoke(New MethodInvoker(Sub()
                                                                        Try
                                                                            body(frm)
                                                                        Catch ex As Exception
                                                                            err = ex
                                                                        End Try
                                                                        frm.Close()
                                                                    End Sub))
                              End Sub
        WithDialogs(AddressOf Mod0000.Main, frm)
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Runs body, answering the dialogs it opens other than the main window.</summary>
    Sub WithDialogs(ByVal body As Action, Optional ByVal main As Form = Nothing)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub() AnswerDialogs(main)
        closer.Start()
        Try
            body()
        Finally
            closer.Stop()
            closer.Dispose()
        End Try
    End Sub

    Private Sub AnswerDialogs(ByVal main As Form)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is main OrElse Not f.Visible Then Continue For
            If TypeOf f Is Frm0030CANCEL Then
                If CancelHandler IsNot Nothing Then CancelHandler(DirectCast(f, Frm0030CANCEL))
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                Dim buttons = Controls(f).OfType(Of Button)().Where(Function(b) b.Visible).ToList()
                Dim pick As Button = If(wanted Is Nothing, buttons.FirstOrDefault(Function(b) b.Text = "OK" OrElse b.Text = "Yes"), buttons.FirstOrDefault(Function(b) b.Text = wanted))
                If pick Is Nothing Then pick = buttons.First()
                pick.PerformClick()
            ElseIf f.Modal AndAlso DialogHandler IsNot Nothing Then
                DialogHandler(f)
            End If
        Next
    End Sub

    ''' <summary>Clicks the button with that caption in a dialog.</summary>
    Sub Press(ByVal dialog As Form, ByVal caption As String)
        Controls(dialog).OfType(Of Button)().First(Function(b) b.Text = caption).PerformClick()
    End Sub

    ''' <summary>The file name box of an open or save dialog.</summary>
    Function FileNameBox(ByVal dialog As Form) As ComboBox
        Return Controls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
    End Function

    ''' <summary>Every control under a parent, depth first.</summary>
    Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Controls(c))
        Next
        Return all
    End Function

    Sub Assert(ByVal ok As Boolean, ByVal what As String)
        If Not ok Then Throw New Exception(what)
    End Sub

    Sub AreEqual(ByVal expected As Object, ByVal actual As Object, ByVal what As String)
        If Not Object.Equals(expected, actual) Then Throw New Exception(what & ": expected <" & CStr(expected) & "> but was <" & CStr(actual) & ">")
    End Sub

    ''' <summary>A fresh folder for a test's own files.</summary>
    Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "texchange-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module
