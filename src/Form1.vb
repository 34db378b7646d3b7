''' <summary>
''' Sets a material density on every .par and .psm file in a chosen folder and its subfolders, using
''' a late-bound Solid Edge session. The button handler gathers the paths, then attaches to Solid
''' Edge or starts it, then opens each file and reads its stored physical properties. It recomputes
''' them with the typed density only when the read result calls for it, then saves and closes the
''' file. The text box gets one log entry per file.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' These fields receive the by-reference outputs of the property calls and are reused for every
    ''' file.
    ''' </summary>
    Dim Status As Integer, Densityout As Double, Densityin As Double, Accuracy As Double, Volume As Double, Area As Double, Mass As Double, RelativeAccuracyAchieved As Double
    Dim CenterOfGravity(-1), CenterOfVolume(-1), GlobalMomentsOfInertia(-1), PrincipalMomentsOfInertia(-1), PrincipalAxes(-1), RadiiOfGyration(-1) As Double
    Private ObjApp, objDoc, objModel

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim files(100000) As String
        Dim j As Integer
        Dim Selected As String

        Dim logEntry As String
        Dim percent As Integer
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Selected = FolderBrowserDialog1.SelectedPath
        i = 1
        ' Paths are stored from index 1, so i ends one past the last path and j is the file count:
        ' three files give j = 3.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Selected, FileIO.SearchOption.SearchAllSubDirectories, "*.par", "*.psm")
            files(i) = foundFile
            i = i + 1
        Next
        j = i - 1
        On Error Resume Next
        ' Without a path, GetObject attaches to a running instance. If none is running, it raises
        ' an error and a new instance is started and shown. If that also fails, End stops the
        ' whole application.
        ObjApp = GetObject(, "SolidEdge.Application")
        If Err.Number <> 0 Then
            stato.Text = "Sto aprendo Solid Edge ..."
            Err.Clear()
            ObjApp = CreateObject("SolidEdge.Application")
            If Err.Number <> 0 Then
                stato.Text = "Non riesco ad avviare Solid Edge !"
                MsgBox(stato.Text, MsgBoxStyle.Critical)
                End
            End If
            ObjApp.Visible = True
        End If
        On Error GoTo 0
        percent = 0
        ' This check runs only after Solid Edge is available, so a bad value stops the run before
        ' any file is opened.
        If Not IsNumeric(dens.Text) Then
            stato.Text = "Densità non valida !"
            Exit Sub
        End If
        Densityout = dens.Text
        Accuracy = 0.99 'indica l'accuratezza che si desidera avere per il calcolo del volume, della massa, ecc.

        dati.Clear()
        For i = 1 To j
            ' Reset so that the error handler closes only a document opened in this pass.
            objDoc = Nothing
            On Error GoTo ErroreFile
            objDoc = ObjApp.Documents.Open(files(i))
            objDoc.Models.Item(1).GetPhysicalProperties(Status, Densityin, Accuracy, Volume, Area, Mass, CenterOfGravity, CenterOfVolume, GlobalMomentsOfInertia, PrincipalMomentsOfInertia, PrincipalAxes, RadiiOfGyration, RelativeAccuracyAchieved)
            ' A status of 2 forces a recompute with the typed density. Otherwise the stored
            ' density decides.
            If Status = 2 Then
                objDoc.Models.Item(1).ComputePhysicalProperties(Densityout, Accuracy, Volume, Area, Mass, CenterOfGravity, CenterOfVolume, GlobalMomentsOfInertia, PrincipalMomentsOfInertia, PrincipalAxes, RadiiOfGyration, RelativeAccuracyAchieved, Status)
                logEntry = files(i) & vbNewLine & "File aggiornato per la prima volta." & vbNewLine
                dati.Text = dati.Text & logEntry & vbNewLine
            Else
                ' A stored density of zero counts as not set and is overwritten. Any other value is kept.
                If Densityin = 0 Then
                    objDoc.Models.Item(1).ComputePhysicalProperties(Densityout, Accuracy, Volume, Area, Mass, CenterOfGravity, CenterOfVolume, GlobalMomentsOfInertia, PrincipalMomentsOfInertia, PrincipalAxes, RadiiOfGyration, RelativeAccuracyAchieved, Status)
                    logEntry = files(i) & vbNewLine & "File aggiornato con la nuova densità." & vbNewLine
                    dati.Text = dati.Text & logEntry & vbNewLine
                Else
                    logEntry = files(i) & vbNewLine & "File non aggiornato." & vbNewLine
                    dati.Text = dati.Text & logEntry & vbNewLine
                End If
            End If
            ' Saved in every branch, even when the properties were left as they were.
            objDoc.Save()
            objDoc.Close()
            GoTo ProssimoFile
ErroreFile:
            ' A part that cannot be opened, read or saved is closed and listed, and the run goes on.
            dati.Text = dati.Text & files(i) & vbNewLine & "Errore: " & Err.Description & vbNewLine & vbNewLine
            If objDoc IsNot Nothing Then objDoc.Close()
            ' Resume clears the error state so that the handler can be set again for the next
            ' file.
            Resume ProssimoFile
ProssimoFile:
            On Error GoTo 0
            ObjApp.DoIdle()
            ' With j = 4, the second file gives 100 / 4 * 2 = 50. With no files the loop never
            ' runs, so there is no division by zero.
            percent = CInt(100 / j * i)
            stato.Text = "Percentuale lavoro svolto : " & percent & "%"
            ' The loop runs on the UI thread, so the form is repainted here to show the new text.
            Me.Refresh()


        Next
        stato.Text = "Lavoro completato."
    End Sub

    Private Sub AutoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoreToolStripMenuItem.Click
        Form2.Show()
    End Sub
End Class
