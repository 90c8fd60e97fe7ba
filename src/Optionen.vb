' Loads the game settings from Settings.dat into the shared Spielfläche fields, shows them in the
' controls, and saves them again when the form closes. The file holds three lines in a fixed order
' (level, picture name, sound flag), and reads and writes must keep that order. Settings are read
' with Öffnen, three Lesen calls and Schliessen("Lesen"), and written with Schreiben_öffnen,
' Schreiben and Schliessen("Schreiben"). Button1 copies a chosen picture into the program folder
' and refreshes the list of .jpg files.
Imports System.IO
Imports System.ComponentModel

Public Class Optionen

    Private gg As Graphics
    Private i As Short

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        gg = Me.CreateGraphics()
    End Sub

    Private Sub Optionen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Datei_IO.Öffnen("Settings")
        ' If Settings.dat is missing, Öffnen first creates it with 0, "Dampflok" and True, so
        ' these three reads still find lines.
        Spielfläche.Level = CShort(Datei_IO.Lesen)
        Spielfläche.Spielbild = CStr(Datei_IO.Lesen)
        Spielfläche.Sound = CBool(Datei_IO.Lesen)
        Datei_IO.Schliessen("Lesen")
        ' Fills ComboBox2 and sets its text, so the list exists before the saved values are shown.
        Dateien_suchen()
        ComboBox1.SelectedIndex = Spielfläche.Level
        ComboBox2.Text = Spielfläche.Spielbild
        CheckBox1.Checked = Spielfläche.Sound
    End Sub

    Private Sub Optionen_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Sound is not read from CheckBox1 here because its handler has already kept
        ' Spielfläche.Sound current.
        Spielfläche.Level = CShort(ComboBox1.SelectedIndex())
        Spielfläche.Spielbild = ComboBox2.Text
        Datei_IO.Schreiben_öffnen("Settings")
        Datei_IO.Schreiben(CStr(Spielfläche.Level))
        Datei_IO.Schreiben(Spielfläche.Spielbild)
        Datei_IO.Schreiben(CStr(Spielfläche.Sound))
        Datei_IO.Schliessen("Schreiben")
        ' Only Yes sets neu.
        If MsgBox(Label4.Text, vbYesNo Or vbQuestion, "Frage:") = vbYes Then
            Spielfläche.neu = True
        Else
            Spielfläche.neu = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim Pfad As String
        Dim Datei As String
        Pfad = OpenFileDialog1.FileName
        ' Keeps the leading separator, e.g. "/Bilder/Zug.jpg" gives "/Zug.jpg", so AppPath +
        ' Datei is a full path.
        Datei = Pfad.Substring(Pfad.LastIndexOf(Path.DirectorySeparatorChar))

        PictureBox1.Image = New Bitmap(Pfad)
        Cursor.Current = Cursors.WaitCursor
        Try
            File.Copy(Pfad, Datei_IO.AppPath + Datei)
        Catch
            MsgBox(Label5.Text, vbExclamation, "Hinweis:")
        End Try

        ComboBox2.Items.Add(Datei.Substring(1, Datei.Length - 4))
        ' Writes the settings file again with the current shared values; the selected picture name
        ' is left unchanged.
        Datei_IO.Schreiben_öffnen("Settings")
        Datei_IO.Schreiben(CStr(Spielfläche.Level))
        Datei_IO.Schreiben(Spielfläche.Spielbild)
        Datei_IO.Schreiben(CStr(Spielfläche.Sound))
        Datei_IO.Schliessen("Schreiben")
        Dateien_suchen()
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Dateien_suchen()
        Dim DirInfo As New System.IO.DirectoryInfo(Datei_IO.AppPath)
        Dim FileInfo As System.IO.FileInfo
        ComboBox2.Items.Clear()
        For Each FileInfo In DirInfo.GetFiles("*.jpg")
            ' Cuts the four-character ".jpg" ending, so "Zug.jpg" is listed as "Zug".
            ComboBox2.Items.Add(FileInfo.Name.Substring(0, FileInfo.Name.Length - 4))
            'dies fügt die Namen aller .jpg bilder im Verzeichnis ein
        Next FileInfo
        ' Clear empties the text too, so the saved picture name is put back.
        ComboBox2.Text = Spielfläche.Spielbild
    End Sub

    'ändert zustand von sound
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If CheckBox1.Checked = True Then
            Spielfläche.Sound = True
        Else
            Spielfläche.Sound = False
        End If
    End Sub
End Class
