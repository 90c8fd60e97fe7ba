''' <summary>
''' Drives the options dialog through the real board. Each test writes Settings.dat, opens the
''' dialog from the menu and, through Wenn, acts on it from inside its modal loop. After the dialog
''' has closed, the test checks the settings file, the picture folder and the board. Each further
''' window (the closing question, the file dialog, the hint) is queued with Wenn before the click
''' that opens it, because that click returns only once the window is gone. Dispose clears the sound
''' redirect, closes leftover windows and removes the copied picture.
''' </summary>
Public Class OptionenTests
    Implements IDisposable

    Private ReadOnly Brett As Spielfläche

    Public Sub New()
        ' Level 1 with sound off, so the first test can tell these stored values from the defaults
        ' "0", "Dampflok", "True" that a missing file gets.
        Einstellungen_schreiben("1", "Dampflok", "False")
        Brett = New Spielfläche
        Brett.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("COREDLL_SOUND_FILE", Nothing)
        Aufräumen()
        ' Removes the copy that the first and third tests leave in the program folder; File.Delete
        ' does nothing if the file is absent.
        File.Delete(Pfad("Zweitbild.jpg"))
    End Sub

    ''' <summary>Opens the dialog from the menu; Schritt runs while it is open.</summary>
    Private Sub Optionen_öffnen(ByVal Schritt As Action(Of Optionen))
        ' Queued before the menu click, because the click stays inside the dialog until it closes.
        Wenn("Optionen", Sub(f) Schritt(CType(f, Optionen)))
        Brett.MenuItem4.PerformClick()
    End Sub

    <Fact>
    Public Sub Der_Dialog_zeigt_und_speichert_die_Einstellungen_und_Ja_gibt_ein_neues_Brett()
        Bild_speichern(Pfad("Zweitbild.jpg"), Color.Red)
        Dim Stufe As Integer, Bild As String = Nothing, Ton As Boolean, Bilder As List(Of String) = Nothing
        Optionen_öffnen(Sub(o)
                            Stufe = o.ComboBox1.SelectedIndex
                            Bild = o.ComboBox2.Text
                            Ton = o.CheckBox1.Checked
                            Bilder = o.ComboBox2.Items.Cast(Of String)().OrderBy(Function(n) n).ToList()
                            o.ComboBox1.SelectedIndex = 2
                            o.ComboBox2.Text = "Zweitbild"
                            ' The question appears only while Close runs, so its answer is queued
                            ' first; Ja rebuilds the board from the new settings, which the 30
                            ' tiles of level 2 confirm.
                            Antworten(True)
                            o.Close()
                        End Sub)

        Assert.Equal(1, Stufe)
        Assert.Equal("Dampflok", Bild)
        Assert.False(Ton)
        Assert.Equal(Directory.GetFiles(Modul.Datei_IO.AppPath(), "*.jpg").Select(Function(d) Path.GetFileNameWithoutExtension(d)).OrderBy(Function(n) n), Bilder)
        Assert.Equal({"2", "Zweitbild", "False"}, Einstellungen())
        Assert.Equal(30, Kacheln(Brett).Count)
        Dim Farbe = CType(Kacheln(Brett)(0).Image, Bitmap).GetPixel(10, 10)
        ' Zweitbild is plain red; the loose bounds allow for JPEG colour shift.
        Assert.True(Farbe.R > 200 AndAlso Farbe.G < 50, Farbe.ToString())
    End Sub

    <Fact>
    Public Sub Nein_behält_das_Brett()
        Dim Vorher = Kacheln(Brett)
        Optionen_öffnen(Sub(o)
                            Antworten(False)
                            o.Close()
                        End Sub)
        Assert.Equal(Vorher, Kacheln(Brett))
    End Sub

    <Fact>
    Public Sub Ein_geladenes_Bild_wird_kopiert_und_gelistet_und_ein_zweites_Mal_nur_gemeldet()
        Dim Quelle = Path.Combine(Path.GetTempPath(), "Zweitbild.jpg")
        Bild_speichern(Quelle, Color.Red)
        ' Bytes of the red version, which the copy in the program folder must still hold after the
        ' blue second load.
        Dim Erstes = File.ReadAllBytes(Quelle)
        Dim Gelistet, Gemeldet As Boolean
        Optionen_öffnen(Sub(o)
                            Datei_wählen(o.OpenFileDialog1, Quelle)
                            o.Button1.PerformClick()
                            Gelistet = o.ComboBox2.Items.Contains("Zweitbild")
                            ' The same name again, now with other content: only the hint shows.
                            Bild_speichern(Quelle, Color.Blue)
                            Datei_wählen(o.OpenFileDialog1, Quelle)
                            Wenn("Hinweis:", Sub(h)
                                                 Gemeldet = True
                                                 CType(h.AcceptButton, Button).PerformClick()
                                             End Sub)
                            o.Button1.PerformClick()
                            Antworten(False)
                            o.Close()
                        End Sub)
        Assert.True(Gelistet)
        Assert.True(Gemeldet)
        ' The second load only showed the hint and did not overwrite the first copy.
        Assert.Equal(Erstes, File.ReadAllBytes(Pfad("Zweitbild.jpg")))
    End Sub

    <Fact>
    Public Sub Ohne_Ton_spielt_der_Sieg_keinen_Ton()
        Einstellungen_schreiben("0", "Dampflok", "True")
        Dim Ton = Path.GetTempFileName()
        ' GetTempFileName creates the file; deleting it means any file found later was written by
        ' the win sound.
        File.Delete(Ton)
        Environment.SetEnvironmentVariable("COREDLL_SOUND_FILE", Ton)
        Optionen_öffnen(Sub(o)
                            Klicken(o.CheckBox1)
                            Antworten(False)
                            o.Close()
                        End Sub)
        ' The settings are saved even though the question was answered No.
        Assert.Equal("False", Einstellungen()(2))

        ' Solves the board with sound off, so the redirected sound file must not appear.
        Klicken(Fast_gelöst(Brett))

        Assert.False(File.Exists(Ton))
    End Sub
End Class
