' Computes a checksum of one file and shows it as an uppercase hex string. A path comes from the
' file dialog or from a file dropped on the name box and is kept in Dateipfad, while cmode holds
' the algorithm number from 1 (MD5) to 5 (SHA-512) chosen by the radio buttons. Choosing a file or
' an algorithm calls rechnen, which reads the whole file, writes the hex result and then widens
' the result box to fit it.
Imports System.IO
Imports System.Security.Cryptography

Public Class frmPrüfsumme

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        ' Starts the message loop on the default form instance from My.Forms.
        Application.Run(My.Forms.frmPrüfsumme)
    End Sub

    ''' <summary>
    ''' Algorithm number passed to rechnen: 1 MD5, 2 SHA-1, 3 SHA-256, 4 SHA-384, 5 SHA-512. Load
    ''' sets it to 1, so a file chosen before any radio change gets MD5.
    ''' </summary>
    Private cmode As Byte
    Private Dateipfad As String

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        'Datei auswählen
        If FileDialog.ShowDialog = DialogResult.OK Then
            'Dateipfad übergeben und den Dateinamen auslesen
            Dateipfad = FileDialog.FileName
            ' Shows only the file name, the part after the last backslash, so "C:\Daten\a.txt"
            ' gives "a.txt". With no backslash InStrRev returns 0 and the whole path is kept.
            PathTextBox.Text = Mid(Dateipfad, InStrRev(Dateipfad, "\") + 1)
            Call rechnen(cmode)
        Else
            'Wenn die Dateiauswahl im Dialog abgebrochen wird, wird alles leer
            Dateipfad = String.Empty
            PathTextBox.Text = String.Empty
            ResultTextBox.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Pads each byte's Hex to two digits, so 10 (Hex "A") becomes "0A" and a 16-byte MD5 hash
    ''' gives 32 characters. An empty array gives an empty string.
    ''' </summary>
    Private Function bytes2hex(ByVal hash As Byte()) As String
        'Funktion konvertiert den Hash-Wert in eine Hexadezimale Zahl


        Dim ergebnis As String = String.Empty

        For i As Integer = 0 To hash.Length - 1
            ergebnis &= Microsoft.VisualBasic.Right("00" & Hex(hash(i)), 2)
        Next

        bytes2hex = ergebnis
    End Function

    Private Sub PathTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PathTextBox.DragDrop
        'Wenn Datei aufs Feld gezogen wird
        ResultTextBox.Text = String.Empty

        'Übergabe des Pfades der Datei an den Hash-Algorithmus
        Dateipfad = e.Data.GetData(DataFormats.FileDrop)(0)
        ' Only the first of the dropped paths is used, and its name is shown the same way as in
        ' BrowseButton_Click.
        PathTextBox.Text = Mid(Dateipfad, InStrRev(Dateipfad, "\") + 1)
        Call rechnen(cmode)
    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect; other data keeps the default effect of None.
    ''' </summary>
    Private Sub PathTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PathTextBox.DragEnter
        'Wenn Datei auf das Feld gezogen wird
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Returns at once when no file is set, e.g. after a cancelled dialog. A method outside 1 to 5
    ''' opens the file but writes no result, so the old text stays.
    ''' </summary>
    Private Sub rechnen(ByVal method As Byte)
        'Wenn es keine Datei gibt, funtioniert der Rest nicht
        If Dateipfad = String.Empty Then Exit Sub

        Try
            'Datei öffnen
            Using datei As FileStream = File.OpenRead(Dateipfad)

                'Eine Kryptoprovider klasse verwenden und die Datei durch die Funktion verarbeiten lassen
                Select Case method
                    Case 1
                        'Ausgabe
                        ResultTextBox.Text = bytes2hex(New MD5CryptoServiceProvider().ComputeHash(datei))
                    Case 2
                        'Ausgabe
                        ResultTextBox.Text = bytes2hex(New SHA1Managed().ComputeHash(datei))
                    Case 3
                        'Ausgabe
                        ResultTextBox.Text = bytes2hex(New SHA256Managed().ComputeHash(datei))
                    Case 4
                        'Ausgabe
                        ResultTextBox.Text = bytes2hex(New SHA384Managed().ComputeHash(datei))
                    Case 5
                        'Ausgabe
                        ResultTextBox.Text = bytes2hex(New SHA512Managed().ComputeHash(datei))
                End Select
            End Using
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            'Ordner, gesperrte oder unlesbare Datei: keine Prüfsumme, nur die Meldung; das Feld behält seine Breite
            ResultTextBox.Text = String.Empty
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End Try

        ' The label gets the same text so that its width can be copied and the box grows with the
        ' hash length. The error path returns before this step.
        MeasureLabel.Text = ResultTextBox.Text
        ResultTextBox.Width = MeasureLabel.Width
    End Sub

    Private Sub frmPrüfsumme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmode = 1
    End Sub

    ''' <summary>
    ''' Each handler stores its number in cmode before recomputing, so later file choices use the
    ''' same algorithm.
    ''' </summary>
    Private Sub Md5RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Md5RadioButton.CheckedChanged
        cmode = 1
        Call rechnen(1)

    End Sub

    Private Sub Sha1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sha1RadioButton.CheckedChanged
        cmode = 2
        Call rechnen(2)
    End Sub

    Private Sub Sha256RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sha256RadioButton.CheckedChanged
        cmode = 3
        Call rechnen(3)
    End Sub

    Private Sub Sha384RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sha384RadioButton.CheckedChanged
        cmode = 4
        Call rechnen(4)
    End Sub

    Private Sub Sha512RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sha512RadioButton.CheckedChanged
        cmode = 5
        Call rechnen(5)
    End Sub

    Private Sub ResultTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultTextBox.Click
        ' Selects the whole hash on click so it can be copied in one step.
        ResultTextBox.SelectAll()
    End Sub

    Private Sub InfoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoMenuItem.Click
        ' Shows the window title with the application version.
        MsgBox(Me.Text & " " & My.Application.Info.Version.ToString(), MsgBoxStyle.Information, InfoMenuItem.Text)
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Me.Close()
    End Sub
End Class
