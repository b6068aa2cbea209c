<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests run one at a time, as the assembly attribute asks, because they share the registry,
''' the process environment and the list of open forms.
''' </summary>
Public Class LicenseFormTests

    ' Mono reads MONO_REGISTRY_PATH once, when the registry is first touched: the tests keep to a
    ' fresh store of their own, never the machine's.
    Shared Sub New()
        ' Setting this in the shared constructor puts it in place before any test constructor
        ' opens the registry.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", NewStore())
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this key is reopened and cleared before every
    ''' test.
    ''' </summary>
    Private ReadOnly key As RegistryKey

    Public Sub New()
        key = Registry.LocalMachine.CreateSubKey("SOFTWARE\Wow6432Node\LicenseManager")
        ' Passing False means no error when the value is already absent.
        key.DeleteValue("LicenseKey", False)
    End Sub

    ''' <summary>A fresh registry store, which Mono makes when it is first written.</summary>
    Private Shared Function NewStore() As String
        ' Each call gives a new path that does not exist yet.
        Return Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    End Function

    ''' <summary>Clicks the button, then closes the message box that it shows and returns its caption.</summary>
    Private Shared Function ClickForMessage(ByVal button As Button) As String
        Dim caption As String = Nothing
        ' When the click shows a modal message box, PerformClick returns only after the box
        ' closes, so the ticks run inside its loop and close the first open form that is not a
        ' LicenseForm.
        Using timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each shown As Form In Application.OpenForms
                                           If TypeOf shown IsNot LicenseForm Then
                                               caption = shown.Text
                                               shown.Close()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
        ' The caption stays Nothing if the click returned before any tick found such a form.
        Return caption
    End Function

    Private Shared Function StartApp() As Process
        Dim info As New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe"))
        ' Shell execute must be off for the child's environment variables to be set.
        info.UseShellExecute = False
        ' The child gets a store of its own, apart from the machine's and this test's.
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = NewStore()
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub SecondStartGoesToTheRunningOne()
        Dim first As Process = StartApp()
        Try
            ' False means the first instance is still running after five seconds.
            Assert.False(first.WaitForExit(5000))
            Dim second As Process = StartApp()
            ' The second start must end by itself while the first keeps running.
            Assert.True(second.WaitForExit(10000))
            Assert.False(first.HasExited)
        Finally
            ' Killing in Finally leaves no process behind when an assertion fails.
            first.Kill()
            first.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub OpenShowsTheStoredKeyAndTheIcon()
        key.SetValue("LicenseKey", "ABC-123")
        Using form As New LicenseForm()
            form.Show()
            Assert.Equal("ABC-123", form.KeyTextBox.Text)
            ' The form's icon must differ from the one a plain new Form gets.
            Assert.NotSame(New Form().Icon, form.Icon)
        End Using
        key.DeleteValue("LicenseKey")
        Using form As New LicenseForm()
            form.Show()
            Assert.Equal("", form.KeyTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveStoresTheTypedKeyAndRefusesAnEmptyBox()
        Using form As New LicenseForm()
            form.Show()
            ' With an empty box, a message is shown and no value is written.
            Assert.Equal("未入力", ClickForMessage(form.SaveButton))
            Assert.Null(key.GetValue("LicenseKey"))
            form.KeyTextBox.Text = "ABC-123"
            Assert.Equal("レジストリを設定しました", ClickForMessage(form.SaveButton))
            Assert.Equal("ABC-123", key.GetValue("LicenseKey"))
            ' Without the LicenseManager key, saving makes it.
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Wow6432Node\LicenseManager")
            Assert.Equal("レジストリを設定しました", ClickForMessage(form.SaveButton))
            ' The field's handle points at the deleted key, so the new key is opened again to read
            ' the value.
            Assert.Equal("ABC-123", Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\LicenseManager").GetValue("LicenseKey"))
        End Using
    End Sub

    <Fact>
    Public Sub ResetStoresAndShowsTheWildcard()
        key.SetValue("LicenseKey", "ABC-123")
        Using form As New LicenseForm()
            form.Show()
            ' The clear's message is closed, and then both the registry and the box must hold the
            ' wildcard.
            ClickForMessage(form.ClearButton)
            Assert.Equal("*", key.GetValue("LicenseKey"))
            Assert.Equal("*", form.KeyTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseEndsTheProgram()
        Dim app As New My.MyApplication()
        Dim closed As Boolean = False
        Using timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       timer.Stop()
                                       ' The cast takes the first open form to be the main form
                                       ' that Run shows.
                                       Dim form As LicenseForm = DirectCast(Application.OpenForms(0), LicenseForm)
                                       form.CloseButton.PerformClick()
                                       closed = form.IsDisposed
                                       ' Ends the run when the click did not, so that the test fails rather than hangs.
                                       If Not closed Then Application.ExitThread()
                                   End Sub
            timer.Start()
            ' Run returns only when the program's message loop ends.
            app.Run(New String() {})
        End Using
        ' This is true only when the click itself disposed the form.
        Assert.True(closed)
    End Sub
End Class
