''' <summary>
''' Classifies a text file by its first five lines and stores the result in the setting AB2063. If
''' all five lines are exactly 376 characters long, the value is "B". If a line contains "xml",
''' "schema" and a year, the value is "A2009", "A2015" or "A2021". Otherwise the value is Nothing.
''' The reader is closed on each of these exits.
''' </summary>
Module Module_Datei_prüfen
    Public Sub DateiPrüfung(ByVal Datei As String)

        Dim SR14 As New System.IO.StreamReader(Datei)
        Dim Zeichenzähler As Integer = 0
        Dim Zeilen_Ergebnis As String
        Dim Zeilenzähler As Integer

        Zeilen_Ergebnis = SR14.ReadLine

        Zeilenzähler = 0
        Zeilenzähler = 1
        Do
            If Zeilenzähler > 1 Then Zeilen_Ergebnis = SR14.ReadLine
            If Zeilen_Ergebnis Is Nothing Then Exit Do
            ' At most five lines are read, so "B" needs every one of them to be 376 characters;
            ' lines of 376, 376 and 375 characters never reach it.
            If Len(Zeilen_Ergebnis) = 376 Then
                Zeichenzähler = Zeichenzähler + 1
                If Zeichenzähler = 5 Then
                    My.Settings.AB2063 = "B"
                    SR14.Close()
                    My.Settings.Save()
                    Exit Sub
                End If
            End If
            ' A line naming several years gets the first year tested: 2009, then 2015, then 2021.
            If Zeilen_Ergebnis.ToString Like "*xml*" And Zeilen_Ergebnis.ToString Like "*schema*" And Zeilen_Ergebnis.ToString Like "*2009*" Then
                My.Settings.AB2063 = "A2009"
                My.Settings.Save()
                SR14.Close()
                Exit Sub
            End If
            If Zeilen_Ergebnis.ToString Like "*xml*" And Zeilen_Ergebnis.ToString Like "*schema*" And Zeilen_Ergebnis.ToString Like "*2015*" Then
                My.Settings.AB2063 = "A2015"
                My.Settings.Save()
                SR14.Close()
                Exit Sub
            End If
            If Zeilen_Ergebnis.ToString Like "*xml*" And Zeilen_Ergebnis.ToString Like "*schema*" And Zeilen_Ergebnis.ToString Like "*2021*" Then
                My.Settings.AB2063 = "A2021"
                My.Settings.Save()
                SR14.Close()
                Exit Sub
            End If
            ' The loop ends after the fifth line, or earlier at end of file, so only the start of
            ' the file is examined.
            Zeilenzähler = Zeilenzähler + 1
        Loop Until Zeilenzähler > 5
        ' With no match, no format of an earlier list is left, so nothing is read.
        My.Settings.AB2063 = Nothing
        ' This is reached only when the file ends or five lines pass without a match.
        SR14.Close()
    End Sub
End Module
