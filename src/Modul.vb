Imports System.IO
Module Modul

    Private StRe As StreamReader
    Private StWr As StreamWriter

    Public Class Karten
        Inherits PictureBox

        Private _Bildname As Byte
        Public Property X As Byte
        Public Property Y As Byte
        Public Property NummerYsoll As Byte
        Public Property NummerYhaben As Byte
        Public Property NummerXsoll As Byte
        Public Property NummerXhaben As Byte
        Public Property schwarz As Boolean
    End Class

    Public Class Datei_IO

        ''' <summary>
        ''' Reads through the shared StRe; the caller must close it with Schliessen("Lesen").
        ''' </summary>
        Public Shared Sub Öffnen(ByVal FILE_NAME)
            'Sub Öffnen liest das File in den Streamreader ein
            'ebenso wird das File angelegt wenn es nicht vorhanden ist.

            FILE_NAME = AppPath() + Path.DirectorySeparatorChar & FILE_NAME & ".dat"
            Try
                StRe = File.OpenText(FILE_NAME)
            Catch
                ' Defaults follow the read order: level 0, picture, sound. This local StWr leaves
                ' the shared writer untouched.
                Dim StWr As StreamWriter
                StWr = File.CreateText(FILE_NAME)
                StWr.WriteLine(0)
                StWr.WriteLine("Dampflok")
                StWr.WriteLine("True")
                StWr.Close()
                StRe = File.OpenText(FILE_NAME)
            End Try

        End Sub
        Public Shared Function Lesen()
            ' ReadLine gives Nothing once the file has no more lines.
            Return StRe.ReadLine
        End Function

        Public Shared Function Schliessen(ByVal Welche As String)
            'in dieser Funktion wird die geöffnete Datei geschlossen
            'die Funktion entscheidet selber ob das Schreib- oder das Lesefile
            'geschlossen werden soll.

            If Welche = "Lesen" Then
                StRe.Close()
            Else
                ' Any value other than "Lesen" closes the writer.
                StWr.Close()
            End If
        End Function
        Public Shared Function Schreiben(ByVal Eintrag As String)
            'In dieser Funktion werden die aktuellen daten in das lokale
            '(zuvor geöffnete) file geschrieben.
            'Es wird lediglich der Text in das file geschrieben welches zuvor
            'vorher in eine Variable eingelesen wurde.
            StWr.WriteLine(Eintrag)
        End Function
        Public Shared Function Schreiben_öffnen(ByVal Filename As String)
            'in dieser Sub wird das File geöffnet das später geschrieben werden soll.
            'Ist die Datei bereits vorhanden, wird sie überschrieben!

            Filename = AppPath() + Path.DirectorySeparatorChar + Filename + ".dat"
            ' Uses the shared StWr, so it must be closed with Schliessen before the next file is
            ' opened for writing.
            StWr = File.CreateText(Filename)

        End Function

        Shared Function AppPath() As String
            ' The folder comes without a trailing separator, so callers add Path.DirectorySeparatorChar
            ' themselves, e.g. "/Spiel" + "/Settings.dat".
            Return System.IO.Path. _
        GetDirectoryName(System.Reflection.Assembly. _
        GetExecutingAssembly().Location)
        End Function
    End Class

End Module
