Imports System.Reflection

''' <summary>
''' What the tests share: Settings.dat in the program's folder, steps run from inside a modal
''' dialog's message loop, and clicks on tiles.
''' </summary>
Module Hilfen

    Function Pfad(ByVal Datei As String) As String
        Return Path.Combine(Modul.Datei_IO.AppPath(), Datei)
    End Function

    Sub Einstellungen_schreiben(ByVal ParamArray Zeilen() As String)
        File.WriteAllLines(Pfad("Settings.dat"), Zeilen)
    End Sub

    Function Einstellungen() As String()
        Return File.ReadAllLines(Pfad("Settings.dat"))
    End Function

    Sub Bild_speichern(ByVal Datei As String, ByVal Farbe As Color)
        Using Bild As New Bitmap(236, 266)
            Graphics.FromImage(Bild).Clear(Farbe)
            Bild.Save(Datei, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' Runs Schritt once a visible form with this title is open, polling from whatever message
    ''' loop runs then (a dialog's, too).
    ''' </summary>
    Sub Wenn(ByVal Titel As String, ByVal Schritt As Action(Of Form))
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 Dim Fenster = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Text = Titel AndAlso f.Visible)
                                 If Fenster Is Nothing Then Return
                                 Uhr.Dispose()
                                 Schritt(Fenster)
                             End Sub
        Uhr.Start()
    End Sub

    ''' <summary>Answers the question that closing the options dialog asks.</summary>
    Sub Antworten(ByVal Ja As Boolean)
        Wenn("Frage:", Sub(f) CType(If(Ja, f.AcceptButton, f.CancelButton), Button).PerformClick())
    End Sub

    ''' <summary>Picks Datei in the file dialog that opens next.</summary>
    Sub Datei_wählen(ByVal Dialog As OpenFileDialog, ByVal Datei As String)
        Dialog.FileName = Datei
        Wenn("Open", Sub(f) CType(f.AcceptButton, Button).PerformClick())
    End Sub

    Function Kacheln(ByVal Brett As Spielfläche) As List(Of Modul.Karten)
        Return Brett.Controls.OfType(Of Modul.Karten)().ToList()
    End Function

    ''' <summary>Raises Click on a tile or a check box, as a tap on it does.</summary>
    Sub Klicken(ByVal Ziel As Control)
        Ziel.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ziel, {EventArgs.Empty})
    End Sub

    Function Abstand(ByVal a As Modul.Karten, ByVal b As Modul.Karten) As Integer
        Return Math.Abs(CInt(a.NummerXhaben) - b.NummerXhaben) + Math.Abs(CInt(a.NummerYhaben) - b.NummerYhaben)
    End Function

    ''' <summary>
    ''' Puts every tile in its place but for the gap, which trades places with a neighbour; returns
    ''' that neighbour, whose click solves the board.
    ''' </summary>
    Function Fast_gelöst(ByVal Brett As Spielfläche) As Modul.Karten
        For Each Kachel In Kacheln(Brett)
            Kachel.NummerXhaben = Kachel.NummerXsoll
            Kachel.NummerYhaben = Kachel.NummerYsoll
        Next
        Dim Lücke = Kacheln(Brett).Single(Function(k) k.schwarz)
        Dim Nachbar = Kacheln(Brett).First(Function(k) Abstand(k, Lücke) = 1)
        Nachbar.NummerXhaben = Lücke.NummerXsoll
        Nachbar.NummerYhaben = Lücke.NummerYsoll
        Lücke.NummerXhaben = Nachbar.NummerXsoll
        Lücke.NummerYhaben = Nachbar.NummerYsoll
        Return Nachbar
    End Function

    ''' <summary>Closes what a test left open: the board, the splash screen, a failed test's dialog.</summary>
    Sub Aufräumen()
        For Each Fenster In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf Fenster Is Optionen Then Antworten(False)
            Fenster.Close()
        Next
    End Sub
End Module
