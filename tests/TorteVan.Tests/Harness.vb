' Drives the real frmMain as a user would: controls found by name, buttons pressed on their own
' tab, file dialogs answered by typing a path. The unit stand-in answers on /dev/ttyUSB0.
Module Harness

    ''' <summary>
    ''' Every test works on this one window, so an open port, field values and the unit's stored
    ''' settings carry over from one test into the next.
    ''' </summary>
    Public form As TorteVan.frmMain
    Private passed, failed As Integer

    <STAThread>
    Sub Main()
        form = New TorteVan.frmMain()
        form.Show()
        ' Lets the window finish loading and its timers start before the first test touches any
        ' control.
        Pump(300)
        ' These flags pick up only the Public Subs declared in Tests, so helpers such as the
        ' Private ExpectSave are never run as tests.
        For Each test As Reflection.MethodInfo In GetType(Tests).GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.DeclaredOnly)
            Try
                test.Invoke(Nothing, Nothing)
                passed += 1
                Console.WriteLine("PASS " & test.Name)
            Catch ex As Reflection.TargetInvocationException
                failed += 1
                Console.WriteLine("FAIL " & test.Name & ": " & ex.InnerException.Message)
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Exits with 1 when any test failed; Environment.Exit also ends the process while the
        ' window is still open.
        Environment.Exit(If(failed = 0, 0, 1))
    End Sub

    Sub Check(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception(what)
    End Sub

    Sub CheckText(ByVal name As String, ByVal expected As String)
        Check(Box(name).Text = expected, name & " is """ & Box(name).Text & """, not """ & expected & """")
    End Sub

    Function Ctl(Of T As Control)(ByVal name As String) As T
        ' Searches every nested control and takes the first match; a missing name or a wrong type
        ' throws, which the caller in Main reports as a failed test.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Function Box(ByVal name As String) As TextBox
        Return Ctl(Of TextBox)(name)
    End Function

    Function Combo(ByVal name As String) As ComboBox
        Return Ctl(Of ComboBox)(name)
    End Function

    Function Display() As RichTextBox
        Return Ctl(Of RichTextBox)("rtbDisplay")
    End Function

    ''' <summary>Brings the control's tab to the front, as a user must before using it.</summary>
    Function Shown(Of T As Control)(ByVal name As String) As T
        Dim found As T = Ctl(Of T)(name)
        Dim parent As Control = found.Parent
        ' Climbs the parent chain to the enclosing TabPage; a control outside every tab leaves
        ' parent Nothing, and the selected tab is then left as it is.
        While parent IsNot Nothing AndAlso Not TypeOf parent Is TabPage
            parent = parent.Parent
        End While
        If parent IsNot Nothing Then Ctl(Of TabControl)("TabControl1").SelectedTab = CType(parent, TabPage)
        Pump(20)
        Return found
    End Function

    Sub Press(ByVal name As String)
        Shown(Of Button)(name).PerformClick()
        Pump(20)
    End Sub

    ''' <summary>
    ''' Application.DoEvents keeps the window's message loop and its timers, such as the serial poll
    ''' timer, running while the test waits.
    ''' </summary>
    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(5)
        ' Polls for up to five seconds; the last call to condition() also counts a condition that
        ' turns true right at the deadline.
        While Not condition() AndAlso Date.Now < until
            Pump(20)
        End While
        Return condition()
    End Function

    Sub Connect()
        ' A disabled Anslut means a port is already open, so Connect can be called at the start of
        ' every test.
        If Not Ctl(Of Button)("btnOpen").Enabled Then Return
        Shown(Of ComboBox)("cboPort").SelectedItem = "/dev/ttyUSB0"
        Press("btnOpen")
        Pump(200)
    End Sub

    ''' <summary>Sends a command typed on Kommunikation and waits for the unit's answer.</summary>
    Sub Type(ByVal command As String, ByVal answer As String)
        Shown(Of TextBox)("txtSend").Text = command
        Press("cmdSend")
        Check(WaitFor(Function() Display().Text.Contains(answer)), "no """ & answer & """ after " & command)
    End Sub

    ''' <summary>Presses a button that opens a dialog and accepts it, typing path into a file dialog.</summary>
    Sub PressAndAnswer(ByVal name As String, Optional ByVal path As String = Nothing)
        Dim answered As Boolean = False
        ' The timer must start before Press, since PerformClick on a button that shows a modal
        ' dialog does not return until that dialog closes; the timer's ticks keep running inside
        ' the dialog's message loop and accept it from there.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog IsNot form AndAlso dialog.Visible AndAlso dialog.AcceptButton IsNot Nothing Then
                        answer.Stop()
                        ' Types the path into whichever control has focus in the dialog.
                        If path IsNot Nothing Then dialog.ActiveControl.Text = path
                        CType(dialog.AcceptButton, Button).PerformClick()
                        answered = True
                        Exit For
                    End If
                Next
            End Sub
        answer.Start()
        Press(name)
        ' Stops the timer even when no dialog came, so it cannot answer a dialog in a later test.
        answer.Stop()
        Check(answered, "no dialog after " & name)
    End Sub

End Module
