' Runs a sliding-tile picture puzzle. A picture is cut into an X by Y grid of tiles, one tile is
' hidden as the gap, and the grid is scrambled by random moves of the gap. Clicking a tile next to
' the gap swaps their cells, and after each such move Kontrolle checks whether every visible tile
' is back on its home cell. neues_Spiel builds each game and rereads size, picture and sound from
' the settings file only while neu is True. A solved board is replaced by the whole picture and a
' sound.
Partial Public Class Spielfläche

    Shared Sub Main()
        System.Windows.Forms.Application.Run(New Spielfläche)
    End Sub

    Public Sub New()
        MyBase.New()
        'Aufruf für den Windows-Form-Designer erforderlich.
        InitializeComponent()
        ' The form's Graphics is kept so that Kontrolle can draw the finished picture straight
        ' onto the form.
        G = Me.CreateGraphics
    End Sub

    ''' <summary>
    ''' Margin in pixels between the form edge and the grid; every tile position adds it.
    ''' </summary>
    Const Rand As Byte = 2

    Public Shared Level As Short
    Public Shared wieviele_Bilder As Short
    Public Shared Spielbild As String
    ''' <summary>
    ''' Read from the settings file; PlaySound checks it before it plays anything.
    ''' </summary>
    Public Shared Sound As Boolean
    ''' <summary>
    ''' While True, the next neues_Spiel call rereads the settings file.
    ''' </summary>
    Public Shared neu As Boolean = False

    Dim i, j As Short
    Private _SizeX, _SizeY As Byte
    ''' <summary>
    ''' X and Y are the grid's column and row counts; the soll and haben pairs hold a tile's home
    ''' cell and current cell while tiles are built.
    ''' </summary>
    Dim Zahl, X, Y, Xsoll, Ysoll, Xhaben, Yhaben As Byte
    Dim Grundbild As Bitmap
    Dim G As Graphics
    Dim x_zwischen, y_zwischen As Byte
    Dim Karte, erste, Mischelkarte As Modul.Karten
    ''' <summary>
    ''' Holds every tile of the current game, including the hidden gap, in row-major order of their
    ''' home cells.
    ''' </summary>
    Dim alleKarten As New ArrayList

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Spielfläche_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The splash is painted before neues_Spiel runs, because building and shuffling the board
        ' blocks the UI thread.
        Dim Deckbild As New Splash
        Deckbild.Show()
        Deckbild.Refresh()

        neu = True
        neues_Spiel()

    End Sub

    ''' <summary>
    ''' Moves the clicked tile only when the gap is directly left of, right of, above or below it; a
    ''' diagonal or distant gap is ignored.
    ''' </summary>
    Private Sub Feld_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        erste = CType(sender, Modul.Karten)
        Dim xPos As Byte = erste.NummerXhaben
        Dim yPos As Byte = erste.NummerYhaben

        For Each Karte In alleKarten
            If Karte.schwarz Then
                If (Karte.NummerXhaben = xPos + 1 And Karte.NummerYhaben = yPos) Or _
                 (Karte.NummerXhaben = xPos - 1 And Karte.NummerYhaben = yPos) Or _
                 (Karte.NummerXhaben = xPos And Karte.NummerYhaben = yPos - 1) Or _
                 (Karte.NummerXhaben = xPos And Karte.NummerYhaben = yPos + 1) Then
                    ' Swapping the two cells moves the gap onto the clicked tile's old cell: a
                    ' tile at (1,2) next to a gap at (1,1) ends at (1,1), and the gap at (1,2).
                    x_zwischen = Karte.NummerXhaben
                    y_zwischen = Karte.NummerYhaben
                    Karte.NummerXhaben = erste.NummerXhaben
                    Karte.NummerYhaben = erste.NummerYhaben
                    erste.NummerXhaben = x_zwischen
                    erste.NummerYhaben = y_zwischen

                    ' Screen position is cell times tile size plus margin; with 78-pixel tiles,
                    ' column 2 sits at Left 158.
                    erste.Top = _SizeY * erste.NummerYhaben + Rand
                    erste.Left = _SizeX * erste.NummerXhaben + Rand
                    Karte.Top = _SizeY * Karte.NummerYhaben + Rand
                    Karte.Left = _SizeX * Karte.NummerXhaben + Rand
                    Kontrolle()
                End If
            End If
        Next
    End Sub

    Sub neues_Spiel()
        Dim x_neu, y_neu As Byte
        ' The previous game's tiles, their images and the source picture are disposed; on the
        ' first call the list is empty and Grundbild is left alone.
        If Not alleKarten.Count = 0 Then
            For Each Karte In alleKarten
                Me.Controls.Remove(Karte)
                Karte.Image.Dispose()
                Karte.Dispose()
                Karte = Nothing
            Next
            alleKarten.Clear()
            Grundbild.Dispose()
        End If
        If neu = True Then
            Modul.Datei_IO.Öffnen("Settings")
            Level = CShort(Modul.Datei_IO.Lesen())
            Spielbild = CStr(Modul.Datei_IO.Lesen())
            Sound = CBool(Modul.Datei_IO.Lesen())
            Modul.Datei_IO.Schliessen("Lesen")
            ' Levels 0, 1 and 2 give 3x4, 4x5 and 5x6 grids; any other level keeps the previous X
            ' and Y.
            If Level = 0 Then
                X = 3
                Y = 4
            End If
            If Level = 1 Then
                X = 4
                Y = 5
            End If
            If Level = 2 Then
                X = 5
                Y = 6
            End If
        End If

        Dim Zahlen(X * Y) As Byte
        Dim Zufall As New Random(Environment.TickCount)
        Dim Schwarz As Byte
        Dim ÖffnungsRichtung As Byte
        ' Tiles share a fixed 236 by 266 pixel area with the remainder dropped: a 3x4 grid gives
        ' 78 by 66 pixel tiles.
        _SizeX = Int(236 / X)
        _SizeY = Int(266 / Y)
        For i = 1 To X * Y
kreis:
            Zahl = Zufall.Next(0, (X * Y) + 1)
            If Array.IndexOf(Zahlen, Zahl, 1, X * Y) <> -1 Then GoTo kreis
            Zahlen(i) = Zahl
        Next

        ' Random.Next excludes its upper bound, so the gap number runs from 1 to X*Y-1 and the
        ' last tile is never the gap.
        Schwarz = Zufall.Next(1, X * Y)
        Grundbild = New Bitmap(Modul.Datei_IO.AppPath() & IO.Path.DirectorySeparatorChar & Spielbild & ".jpg")

        For i = 0 To Y - 1
            For j = 0 To X - 1
                Dim Karte As New Modul.Karten
                ' Each tile shows the part of Grundbild at its home cell, drawn at its own
                ' bitmap's origin, with a black border.
                Dim rect As New Rectangle(j * _SizeX, i * _SizeY, _SizeX, _SizeY)
                Dim Feldbild As New Bitmap(_SizeX, _SizeY)
                Dim spFeldbild As Graphics = Graphics.FromImage(Feldbild)
                spFeldbild.DrawImage(Grundbild, 0, 0, rect, GraphicsUnit.Pixel)
                spFeldbild.DrawRectangle(Pens.Black, 0, 0, Feldbild.Width - 1, Feldbild.Height - 1)
                spFeldbild.Dispose()
                ' Every tile starts on its home cell, so the board is solved before the shuffle.
                Xsoll = j
                Ysoll = i
                Xhaben = Xsoll
                Yhaben = Ysoll
                With Karte
                    .Image = Feldbild
                    .Top = _SizeY * Yhaben + Rand
                    .Left = _SizeX * Xhaben + Rand
                    .Width = _SizeX
                    .Height = _SizeY
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    .schwarz = False
                    .NummerXhaben = Xhaben
                    .NummerYhaben = Yhaben
                    .NummerXsoll = Xsoll
                    .NummerYsoll = Ysoll
                    AddHandler .Click, AddressOf Feld_Click
                End With
                ' X*i+1+j is the tile's 1-based row-major number: with X=3 and Schwarz=5, the gap
                ' is row 1, column 1.
                If X * i + 1 + j = Schwarz Then
                    Karte.schwarz = True
                    Karte.Visible = False
                End If
                alleKarten.Add(Karte)
            Next
        Next
        For Each Karte In alleKarten
            Me.Controls.Add(Karte)
        Next
        Me.Refresh()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Each of the 501 rounds tries one move of the gap into a neighbouring cell; shuffling
        ' only by such moves keeps the puzzle solvable.
        For i = 0 To 500
            For Each Karte In alleKarten
                If Karte.schwarz Then
                    ÖffnungsRichtung = Zufall.Next(1, 5)
                    ' Next(1, 5) yields 1 to 4, meaning left, right, up and down.
                    If ÖffnungsRichtung = 1 Then
                        ' At the left or top edge the round is skipped, which keeps the coordinate
                        ' from dropping below zero.
                        If Karte.NummerXhaben = 0 Then GoTo Next_
                        x_neu = Karte.NummerXhaben - 1
                        y_neu = Karte.NummerYhaben
                        erste = Karte
                        GoTo tauschen
                    ElseIf ÖffnungsRichtung = 2 Then
                        ' When the target cell lies past the last column or row, no tile matches
                        ' it in the swap loop, and the round passes without a move.
                        If Karte.NummerXhaben = X Then GoTo Next_
                        x_neu = Karte.NummerXhaben + 1
                        y_neu = Karte.NummerYhaben
                        erste = Karte
                        GoTo tauschen
                    ElseIf ÖffnungsRichtung = 3 Then
                        If Karte.NummerYhaben = 0 Then GoTo Next_
                        x_neu = Karte.NummerXhaben
                        y_neu = Karte.NummerYhaben - 1
                        erste = Karte
                        GoTo tauschen
                    ElseIf ÖffnungsRichtung = 4 Then
                        If Karte.NummerYhaben = Y Then GoTo Next_
                        x_neu = Karte.NummerXhaben
                        y_neu = Karte.NummerYhaben + 1
                        erste = Karte
                        GoTo tauschen
                    End If
                End If
            Next
' Reached by GoTo, with erste set to the gap and x_neu, y_neu set to its target cell.
tauschen:
            For Each Mischelkarte In alleKarten
                ' The tile on the target cell trades places with the gap, as in Feld_Click, and
                ' the round then ends at Next_.
                If Mischelkarte.NummerXhaben = x_neu And Mischelkarte.NummerYhaben = y_neu Then
                    x_zwischen = Mischelkarte.NummerXhaben
                    y_zwischen = Mischelkarte.NummerYhaben
                    Mischelkarte.NummerXhaben = erste.NummerXhaben
                    Mischelkarte.NummerYhaben = erste.NummerYhaben
                    erste.NummerXhaben = x_zwischen
                    erste.NummerYhaben = y_zwischen

                    erste.Top = _SizeY * erste.NummerYhaben + Rand
                    erste.Left = _SizeX * erste.NummerXhaben + Rand
                    Mischelkarte.Top = _SizeY * Mischelkarte.NummerYhaben + Rand
                    Mischelkarte.Left = _SizeX * Mischelkarte.NummerXhaben + Rand
                    GoTo Next_
                End If
            Next
Next_:
        Next
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The size items set the grid directly and clear neu, so neues_Spiel does not overwrite X and
    ''' Y from the settings file; Level stays unchanged.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        X = 3
        Y = 4
        neu = False
        neues_Spiel()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        X = 4
        Y = 5
        neu = False
        neues_Spiel()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        X = 5
        Y = 6
        neu = False
        neues_Spiel()
    End Sub

    ''' <summary>
    ''' neu is cleared before the dialog and checked after it, so the board is rebuilt with reread
    ''' settings only when neu became True while the dialog was open.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        neu = False
        Dim Einstellung As New Optionen
        Einstellung.ShowDialog()
        Einstellung.Dispose()
        If neu = True Then
            neues_Spiel()
            neu = False
        End If
    End Sub

    ''' <summary>
    ''' Returns at the first visible tile that is off its home cell; the gap is not checked, since
    ''' it must sit on the one remaining cell.
    ''' </summary>
    Sub Kontrolle()
        For Each Karte In alleKarten
            If Karte.schwarz = False AndAlso (Karte.NummerXhaben <> Karte.NummerXsoll _
            Or Karte.NummerYhaben <> Karte.NummerYsoll) Then
                Exit Sub
            End If
        Next
        ' Once the board is solved, every tile is hidden and the full picture is drawn at the
        ' margin offset over the grid area.
        For Each Karte In alleKarten
            Karte.Visible = False
        Next
        Me.Refresh()
        ' Lets the board's own repaint finish first, so that it does not paint over the picture.
        Application.DoEvents()
        G.DrawImage(Grundbild, Rand, Rand)
        PlaySound.Sound_Play(1)
    End Sub

    Private Sub Spielfläche_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Dispose()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

    End Sub
End Class
