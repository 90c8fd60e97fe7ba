''' <summary>
''' Tests the board window itself: start-up through Main with the splash, creating Settings.dat with
''' defaults, sliding a tile into the gap, ignoring clicks far from it, the win on the last move,
''' and new games from the menu. Starten writes Settings.dat before the board is built, because the
''' constructor reads it. The tile count then follows from the level in the first line: 0 gives 12,
''' 1 gives 20, 2 gives 30. Tiles are clicked through Klicken and menu items through PerformClick,
''' so only the Main test needs a running message loop. Dispose removes the sound redirect and
''' closes every window left open.
''' </summary>
Public Class SpielflächeTests
    Implements IDisposable

    Private Function Starten(ByVal ParamArray Zeilen() As String) As Spielfläche
        Einstellungen_schreiben(Zeilen)
        Dim Brett As New Spielfläche
        Brett.Show()
        Return Brett
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("COREDLL_SOUND_FILE", Nothing)
        Aufräumen()
    End Sub

    <Fact>
    Public Sub Main_zeigt_den_Splash_dann_ein_gemischtes_Brett_und_Beenden_schliesst_es()
        Einstellungen_schreiben("1", "Dampflok", "True")
        Dim Splash_offen, Splash_zu As Boolean
        Dim Brett As Spielfläche = Nothing
        Dim Karten As List(Of Modul.Karten) = Nothing
        ' The board's title is Slipu. Once the board shows, the splash is checked while it is
        ' still open, and a 1.5 second timer checks again once it should be gone.
        Wenn("Slipu", Sub(f)
                          Brett = CType(f, Spielfläche)
                          Splash_offen = Application.OpenForms.OfType(Of Splash)().Any()
                          Dim Uhr As New Timer With {.Interval = 1500}
                          AddHandler Uhr.Tick, Sub()
                                                   Uhr.Dispose()
                                                   Splash_zu = Not Application.OpenForms.OfType(Of Splash)().Any()
                                                   Karten = Kacheln(Brett)
                                                   ' Beenden closes the board, which lets Main return
                                                   ' so the assertions below can run.
                                                   Brett.MenuItem2.PerformClick()
                                               End Sub
                          Uhr.Start()
                      End Sub)

        ' Blocks in the board's message loop; the steps queued above run inside it.
        Spielfläche.Main()

        Assert.True(Splash_offen)
        Assert.True(Splash_zu)
        Assert.True(Brett.IsDisposed)
        ' Level 1 is 4x5; every place is taken once, the gap is hidden, and tiles are out of place.
        Assert.Equal(20, Karten.Count)
        ' X*10+Y gives each place its own key while Y stays below 10; for example, X 3 and Y 4
        ' give 34. So 20 distinct keys mean no two tiles share a place.
        Assert.Equal(20, Karten.Select(Function(k) k.NummerXhaben * 10 + k.NummerYhaben).Distinct().Count())
        Assert.True(Karten.All(Function(k) k.NummerXhaben < 4 AndAlso k.NummerYhaben < 5))
        Assert.False(Karten.Single(Function(k) k.schwarz).Visible)
        Assert.Contains(Karten, Function(k) Not k.schwarz AndAlso (k.NummerXhaben <> k.NummerXsoll OrElse k.NummerYhaben <> k.NummerYsoll))
    End Sub

    <Fact>
    Public Sub Fehlende_Einstellungen_werden_mit_den_Vorgaben_angelegt()
        File.Delete(Pfad("Settings.dat"))
        Dim Brett As New Spielfläche
        Brett.Show()
        ' Constructing the board alone writes the defaults, and level 0 gives 12 tiles.
        Assert.Equal({"0", "Dampflok", "True"}, Einstellungen())
        Assert.Equal(12, Kacheln(Brett).Count)
    End Sub

    <Fact>
    Public Sub Ein_Klick_neben_die_Lücke_schiebt_die_Kachel_hinein()
        Dim Brett = Starten("0", "Dampflok", "False")
        Dim Lücke = Kacheln(Brett).Single(Function(k) k.schwarz)
        Dim Kachel = Kacheln(Brett).First(Function(k) Abstand(k, Lücke) = 1)
        ' Snapshot taken before the click, since the click moves the gap onto the tile's old
        ' place.
        Dim Ziel = New With {Lücke.NummerXhaben, Lücke.NummerYhaben, Lücke.Location}
        Dim Start = Kachel.Location

        Klicken(Kachel)

        Assert.Equal(Ziel.NummerXhaben, Kachel.NummerXhaben)
        Assert.Equal(Ziel.NummerYhaben, Kachel.NummerYhaben)
        Assert.Equal(Ziel.Location, Kachel.Location)
        ' The gap takes the tile's start position, so the two have swapped.
        Assert.Equal(Start, Lücke.Location)
    End Sub

    <Fact>
    Public Sub Ein_Klick_auf_eine_Kachel_fern_der_Lücke_ändert_nichts()
        Dim Brett = Starten("0", "Dampflok", "False")
        Dim Lücke = Kacheln(Brett).Single(Function(k) k.schwarz)
        Dim Vorher = Kacheln(Brett).Select(Function(k) k.Location).ToList()

        ' Distance adds row and column steps, so this tile sits diagonal to the gap or two away in
        ' a line, and is not a neighbour.
        Klicken(Kacheln(Brett).First(Function(k) Abstand(k, Lücke) = 2))

        Assert.Equal(Vorher, Kacheln(Brett).Select(Function(k) k.Location).ToList())
    End Sub

    <Fact>
    Public Sub Der_letzte_Zug_verbirgt_die_Kacheln_und_spielt_den_Gewinnton()
        Dim Ton = Path.GetTempFileName()
        File.Delete(Ton)
        ' With this variable set, the played sound ends up in this file, as the byte comparison
        ' below checks.
        Environment.SetEnvironmentVariable("COREDLL_SOUND_FILE", Ton)
        Dim Brett = Starten("0", "Dampflok", "True")

        Klicken(Fast_gelöst(Brett))

        ' On a win every tile is hidden, the gap included.
        Assert.True(Kacheln(Brett).All(Function(k) Not k.Visible))
        Dim Gewonnen As New MemoryStream
        GetType(Spielfläche).Assembly.GetManifestResourceStream("Slipu.Gewonnen.wav").CopyTo(Gewonnen)
        Assert.Equal(Gewonnen.ToArray(), File.ReadAllBytes(Ton))
    End Sub

    <Fact>
    Public Sub Neues_Spiel_gibt_Bretter_der_gewählten_Größe_ohne_die_Einstellungen_neu_zu_lesen()
        Dim Brett = Starten("0", "Dampflok", "True")
        ' Were Settings.dat read again, the missing picture would stop the new game.
        Einstellungen_schreiben("0", "Fehlt", "True")

        Brett.MenuItem6.PerformClick()
        Assert.Equal(20, Kacheln(Brett).Count)
        Brett.MenuItem7.PerformClick()
        Assert.Equal(30, Kacheln(Brett).Count)
        ' NummerYsoll counts from 0, so 5 means six rows, and 30 tiles means five columns.
        Assert.Equal(5, Kacheln(Brett).Max(Function(k) k.NummerYsoll))
        Brett.MenuItem5.PerformClick()
        Assert.Equal(12, Kacheln(Brett).Count)
    End Sub
End Class
