''' <summary>
''' Drives the real program on its own thread and checks the main form's texts and the part files on
''' disk. RunProgram starts the application framework's Main, takes Form1 at the first idle moment,
''' runs the test's job there, then closes the form so Main can return. ChooseFolder presses Button1
''' and answers the folder dialog with a timer, because the click does not return while the dialog
''' is open. The density tests build a temporary folder of plain-text part files and read them back
''' after the program ends.
''' </summary>
Public Class Form1Tests
    ' Starts the program as Visual Basic's application framework does and runs the job on its main form.
    Private Shared Sub RunProgram(job As Action(Of Form1))
        ' Set on the program thread and read only after Join, so an assertion failure there is
        ' rethrown to the test runner.
        Dim failure As Exception = Nothing
        Dim program As New Thread(
            Sub()
                Dim started As EventHandler = Nothing
                ' The handler removes itself, so the job runs once.
                started = Sub()
                              RemoveHandler Application.Idle, started
                              Dim form = CType(Application.OpenForms("Form1"), Form1)
                              Try
                                  job(form)
                              Catch ex As Exception
                                  failure = ex
                              End Try
                              ' Closing the main form ends the message loop; Main then returns and
                              ' Join can finish.
                              form.Close()
                          End Sub
                AddHandler Application.Idle, started
                Global.WindowsApplication1.My.MyApplication.Main({})
            End Sub)
        ' Windows Forms and its folder dialog need a single-threaded apartment.
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        program.Join()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' Presses Button1 and answers the folder dialog on the given folder, or cancels it.
    Private Shared Sub ChooseFolder(form As Form1, folder As String, accept As Boolean)
        ' Preset so that accepting the dialog yields this folder.
        form.FolderBrowserDialog1.SelectedPath = folder
        ' The click below blocks while a modal window is open, so a timer on the same thread polls
        ' every 200 ms for it.
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal Then
                                           timer.Stop()
                                           ' Setting DialogResult closes the modal form with that
                                           ' result.
                                           open.DialogResult = If(accept, DialogResult.OK, DialogResult.Cancel)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        form.Button1.PerformClick()
        ' Stopped again here in case no modal form was ever found.
        timer.Stop()
    End Sub

    <Fact>
    Public Sub StartShowsMainForm()
        RunProgram(Sub(form)
                       Assert.Equal("SOLID EDGE - CAMBIA DENSITA'", form.Text)
                       Assert.Equal("7850", form.dens.Text)
                       Assert.Equal("Pronto.", form.stato.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpMenuOpensForm2()
        RunProgram(Sub(form)
                       form.AutoreToolStripMenuItem.PerformClick()
                       Assert.True(Application.OpenForms("Form2").Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DensityRunSetsMissingDensitiesOnly()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Dim fresh = Path.Combine(folder, "fresh.par"), zero = Path.Combine(folder, "sub", "zero.psm")
        Dim kept = Path.Combine(folder, "kept.par"), other = Path.Combine(folder, "other.txt")
        Dim corrupt = Path.Combine(folder, "corrupt.par")
        ' Volume only, so no physical properties have been computed yet.
        File.WriteAllLines(fresh, {"0.002"})
        ' Already computed, but with density 0; it lies in a subfolder.
        File.WriteAllLines(zero, {"0.001", "0", "0"})
        File.WriteAllLines(kept, {"0.003", "2700", "8.1"})
        File.WriteAllLines(other, {"0.004"})
        File.WriteAllLines(corrupt, {"abc"})
        RunProgram(Sub(form)
                       ' An unparsable density must stop the run before any file changes.
                       form.dens.Text = "abc"
                       ChooseFolder(form, folder, True)
                       Assert.Equal("Densità non valida !", form.stato.Text)
                       Assert.Equal({"0.002"}, File.ReadAllLines(fresh))
                       form.dens.Text = "7850"
                       ChooseFolder(form, folder, True)
                       Assert.Contains(fresh & vbNewLine & "File aggiornato per la prima volta.", form.dati.Text)
                       Assert.Contains(zero & vbNewLine & "File aggiornato con la nuova densità.", form.dati.Text)
                       Assert.Contains(kept & vbNewLine & "File non aggiornato.", form.dati.Text)
                       Assert.Contains(corrupt & vbNewLine & "Errore: ", form.dati.Text)
                       ' Files whose extension is neither .par nor .psm are not reported.
                       Assert.DoesNotContain(other, form.dati.Text)
                       Assert.Equal("Lavoro completato.", form.stato.Text)
                   End Sub)
        ' Mass is density times volume: 0.002 × 7850 = 15.7 and 0.001 × 7850 = 7.85, while the
        ' 2700 density is kept.
        Assert.Equal({"0.002", "7850", "15.7"}, File.ReadAllLines(fresh))
        Assert.Equal({"0.001", "7850", "7.85"}, File.ReadAllLines(zero))
        Assert.Equal({"0.003", "2700", "8.1"}, File.ReadAllLines(kept))
        Assert.Equal({"0.004"}, File.ReadAllLines(other))
    End Sub

    <Fact>
    Public Sub CancelledFolderDialogChangesNothing()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim part = Path.Combine(folder, "part.par")
        File.WriteAllLines(part, {"0.002"})
        RunProgram(Sub(form)
                       ChooseFolder(form, folder, False)
                       ' Cancelling leaves the report empty and the status as at start.
                       Assert.Equal("", form.dati.Text)
                       Assert.Equal("Pronto.", form.stato.Text)
                   End Sub)
        Assert.Equal({"0.002"}, File.ReadAllLines(part))
    End Sub
End Class
