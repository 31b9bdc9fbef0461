' Lets the user pick pairs of kernDat and betrDat text files and collect them in a list view. It
' then merges all the pairs into one new kernDat.txt and betrDat.txt. Each pair takes three list
' rows: the kern file, the betr file and a blank separator, and the select, remove and merge code
' all depend on that grouping of three. The merge renumbers every kern record with a running
' counter. Each betr record whose first field matches that kern record gets the same new number.
' steuerung updates the two file labels from moMain's feedBack values.
Imports System.IO
Imports System.Text.Encoding
Imports System.ComponentModel
Imports System.Math
Public Class frmStart
    ''' <summary>
    ''' Set when the form loads and used as the title of the dialogs and message boxes, so it is
    ''' empty until then.
    ''' </summary>
    Dim progName As String
    Private Sub frmStart_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zaehler As Integer
        Dim vollVersion As String = ""
        Dim version As String = ""
        Dim versionsZeichen As String = ""
        vollVersion = My.Application.Info.Version.ToString
        For i = 1 To Len(vollVersion)
            versionsZeichen = Mid(vollVersion, i, 1)
            If versionsZeichen = "." Then
                zaehler += 1
                If zaehler = 2 Then
                    Exit For
                End If
            End If
            version += versionsZeichen
        Next i
        progName = "proBADO2_DB-Zusammenführung v" & version
        Me.Text = progName
    End Sub
    Public Sub steuerung()
        ' "exit" in feedBack1 leaves both labels unchanged. Otherwise feedBack picks which label
        ' receives feedBack1, and other feedBack values are ignored.
        If moMain.feedBack1 = "exit" Then
            Exit Sub
        End If
        Select Case moMain.feedBack
            Case "kernDat"
                lblQKernDat.Text = moMain.feedBack1
            Case "betreuungenDat"
                lblQBetrDat.Text = moMain.feedBack1
        End Select
    End Sub
    Private Sub form_closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared by both browse handlers; each click creates a new dialog and disposes it afterwards.
    ''' </summary>
    Dim dateiDialog As OpenFileDialog
    Dim dateiName As String
    Private Sub cmdAuswahlKernDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuswahlKernDat.Click
        dateiDialog = New OpenFileDialog
        dateiDialog.Filter = "txt files (*.txt)|*.txt|" & "All files (*.*)|*.*"
        dateiDialog.Title = progName & " - Auswahl kernDat"
        dateiDialog.ShowDialog()
        dateiName = dateiDialog.FileName
        ' A cancelled dialog returns an empty FileName, so the label keeps the earlier choice.
        If dateiName <> "" Then
            lblQKernDat.Text = dateiName
        End If
        dateiDialog.Dispose()
    End Sub

    Private Sub cmdAuswahlBetrDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuswahlBetrDat.Click
        dateiDialog = New OpenFileDialog
        dateiDialog.Filter = "txt files (*.txt)|*.txt|" & "All files (*.*)|*.*"
        dateiDialog.Title = progName & " - Auswahl betrDat"
        dateiDialog.ShowDialog()
        dateiName = dateiDialog.FileName
        If dateiName <> "" Then
            lblQBetrDat.Text = dateiName
        End If
        dateiDialog.Dispose()
    End Sub

    Private Sub cmdHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHinzufügen.Click
        Dim itemMax, itZaehler As Integer
        Dim kernDatei, betrDatei As String
        kernDatei = lblQKernDat.Text
        betrDatei = lblQBetrDat.Text
        If kernDatei = "" Or betrDatei = "" Then
            MsgBox("Bitte zunächst beide Quell-Dateien auswählen", MsgBoxStyle.Exclamation, progName)
            Exit Sub
        End If
        If kernDatei = betrDatei Then
            MsgBox("Bitte unterschiedliche Quell-Dateien auswählen", MsgBoxStyle.Exclamation, _
                   progName)
            Exit Sub
        End If
        ' Compares against every row, blank separators included, but both names are non-empty
        ' here, so blank rows never match. A file already used in any pair, in either role,
        ' rejects the whole new pair.
        itemMax = lvwQuellen.Items.Count
        For itZaehler = 0 To itemMax - 1
            If kernDatei = lvwQuellen.Items(itZaehler).Text Or betrDatei = lvwQuellen.Items(itZaehler).Text Then
                MsgBox("Es befindet sich schon ein File in der ListView." & vbCr & "Sie wurde nicht verändert.", MsgBoxStyle.Exclamation, progName)
                Exit Sub
            End If
        Next
        ' Adds the kern row, the betr row and a blank separator, the three-row group that
        ' selection, removal and merging index into.
        With lvwQuellen
            .Items.Add(lblQKernDat.Text)
            .Items.Add(lblQBetrDat.Text)
            .Items.Add("")
        End With
        ' Clearing the labels means the next pair has to be chosen again through the browse
        ' buttons or steuerung.
        lblQKernDat.Text = ""
        lblQBetrDat.Text = ""
    End Sub


    Private Sub lvwQuellen_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwQuellen.Click
        Dim idx, idx2 As Integer
        Dim itZaehler As Integer
        Dim paarIdx As Int32
        ' A Ctrl-click can take away the last selected row, and then there is no pair to select.
        If lvwQuellen.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' The index of the first selected row is read before all rows are deselected.
        idx = lvwQuellen.SelectedItems.Item(0).Index
        For itZaehler = 0 To lvwQuellen.Items.Count - 1
            lvwQuellen.Items.Item(itZaehler).Selected = False
        Next
        For paarIdx = 0 To 1
            ' Int(idx / 3) * 3 is the first row of the group. For example, idx 5 (the blank row of
            ' the second pair) gives 3, so rows 3 and 4 are selected and the blank row is not.
            idx2 = CInt(Int(idx / 3) * 3 + paarIdx)
            lvwQuellen.Items.Item(idx2).Selected = True
        Next
    End Sub

    Private Sub cmdEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntfernen.Click
        If lvwQuellen.SelectedItems.Count = 0 Then
            MsgBox("Es ist kein Eintrag der Liste ausgewählt" & vbCr & "Nichts wurde verändert", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, progName)
            Exit Sub
        End If
        ' A row may also be selected with the keyboard, which raises no click, so the click handler
        ' is run here to select the pair's first two rows. Row index plus 2 is the blank row, so
        ' all three rows are removed together.
        lvwQuellen_click(lvwQuellen, e)
        lvwQuellen.Items(lvwQuellen.SelectedItems.Item(0).Index + 2).Selected = True
        For Each element As ListViewItem In lvwQuellen.SelectedItems
            element.Remove()
        Next
    End Sub

    Private Sub cmdZusammenfassen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZusammenfassen.Click
        Dim zielVerz As String = ""
        Dim dateiMax As Integer = 0
        Dim datumsTeil As String
        Dim jetzt As DateTime
        Dim zielVerzZaehler As Integer = 0
        Dim datum As String = ""
        Dim k As Integer = 0
        Dim dateiZaehler As Integer = 0
        Dim kernSR, betrSR As IO.StreamReader
        Dim kernSW, betrSW As IO.StreamWriter
        Dim quellVerzKern(), quellVerzBetr() As String
        Dim dsID, dsKern, dsBetr, dsKernMitID, dsBetrMitID As String
        Dim ii As Int32
        With lvwQuellen
            ' Rows are only added and removed in threes, so the count divides evenly and this is
            ' the number of pairs.
            dateiMax = CInt(.Items.Count / 3)
            If dateiMax < 2 Then
                MsgBox("Es müssen mindestens zwei Datenbanken angegeben sein." & vbCr & "Nichts wurde verändert.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, progName)
                Exit Sub
            End If
            ' The arrays are filled from index 1 to dateiMax, and slot 0 is left unused.
            ReDim quellVerzBetr(dateiMax), quellVerzKern(dateiMax)
            For ii = 1 To dateiMax
                ' The first row of each group is the kernDat file, the second its betrDat file.
                quellVerzKern(ii) = .Items((ii - 1) * 3).Text
                quellVerzBetr(ii) = .Items((ii - 1) * 3 + 1).Text
            Next
        End With
        ' Builds day, month and year with the day and month padded to two digits, so day 5 becomes
        ' "05".
        jetzt = Now
        datumsTeil = CStr(jetzt.Day)
        If Len(datumsTeil) = 1 Then
            datumsTeil = "0" & datumsTeil
        End If
        datum = datum & datumsTeil
        datumsTeil = CStr(jetzt.Month)
        If Len(datumsTeil) = 1 Then
            datumsTeil = "0" & datumsTeil
        End If
        datum = datum & datumsTeil
        datumsTeil = CStr(jetzt.Year)
        datum += datumsTeil
        zielVerz = workVerz & "DB-Zusammenführung_" & datum
        ' If the base name is taken, tries _1, _2 and so on and uses the first free one. It gives
        ' up when the counter reaches 1000, before any directory or file is created.
        If Directory.Exists(zielVerz) Then
            Do
                zielVerzZaehler += 1
                If zielVerzZaehler = 1000 Then
                    MsgBox("Es gibt schon mindestens 1000 Zielverzeichnisse" & vbCr & "Bitte bereinigen Sie das Programmverzeichnis, damit dieses Programm ablaufen kann", MsgBoxStyle.Exclamation, progName)
                    Exit Sub
                End If
            Loop While Directory.Exists(zielVerz & "_" & zielVerzZaehler)
            zielVerz = zielVerz & "_" & zielVerzZaehler
        End If
        zielVerz = zielVerz & "\"
        Directory.CreateDirectory(zielVerz)
        ' False overwrites any existing file, though the directory has just been created.
        kernSW = New IO.StreamWriter(zielVerz & "kernDat.txt", False, enc)
        betrSW = New IO.StreamWriter(zielVerz & "betrDat.txt", False, enc)
        ' The files are closed even when a source file is missing or a line can't be read, so
        ' what was merged up to then is written out.
        Try
            For dateiZaehler = 1 To dateiMax
                kernSR = New IO.StreamReader(quellVerzKern(dateiZaehler), enc)
                Do Until kernSR.Peek = -1
                    ' k runs across all pairs and is incremented before use, so new IDs start at 1
                    ' and do not repeat in the merged output.
                    k += 1
                    dsKern = kernSR.ReadLine
                    dsID = getDSPara(dsKern, 1)
                    ' The betr file is reopened and read from the start for every kern line, so a
                    ' kern record collects all its matching betr lines wherever they sit. The work
                    ' grows with the product of the two files' line counts.
                    betrSR = New IO.StreamReader(quellVerzBetr(dateiZaehler), enc)
                    Do Until betrSR.Peek = -1
                        dsBetr = betrSR.ReadLine
                        If getDSPara(dsBetr, 1) = dsID Then
                            ' Joins formatiereID(k) with marRight of the line's length minus five,
                            ' the same form as the kern line below, so matching records in both
                            ' output files carry the same new ID.
                            dsBetrMitID = formatiereID(k) & marRight(dsBetr, Len(dsBetr) - 5)
                            betrSW.WriteLine(dsBetrMitID)
                        End If
                    Loop
                    betrSR.Close()
                    dsKernMitID = formatiereID(k) & marRight(dsKern, Len(dsKern) - 5)
                    kernSW.WriteLine(dsKernMitID)
                Loop
                kernSR.Close()
            Next dateiZaehler
        Finally
            ' A reader can still be Nothing if the first open failed, hence the checks before
            ' closing.
            If kernSR IsNot Nothing Then kernSR.Close()
            If betrSR IsNot Nothing Then betrSR.Close()
            betrSW.Close()
            kernSW.Close()
        End Try
        MsgBox("Fertig." & vbCr & vbCr & "Die zusammengeführten Datenbankdateien im Ordner " & vbCr & vbCr & zielVerz & vbCr & vbCr & "einem Unterordner des Ordners, in dem sich dieses Programm befindet", MsgBoxStyle.Information, progName)
    End Sub
End Class
