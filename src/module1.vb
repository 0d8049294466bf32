''' <summary>
''' Shows an amount given on the command line, in euros with a thank-you, on a display attached to
''' the chosen serial port.
''' </summary>
Module Module1

    <STAThread()> _
    Sub Main()
        Dim com As Integer
        Dim betrag As String
        Dim eingabe As String
        Dim laenge As Integer
        Dim zaehler As Byte

        Dim port As New DesktopSerialIO.SerialIO.SerialPort

        ' Only the first character picks the port; a non-digit gives 0 and ends the program.
        com = Val(Left$(Command(), 1))
        If com = 0 Then End


        With port
            .CommPort = com
            .PortOpen = True
        End With

        laenge = Len(Command())
        ' Keeps the Right$ count from going negative when only the port digit is given.
        If laenge < 2 Then laenge = 2
        eingabe = Command()

        port.Output(Chr(&H1B) & "I") 'Löschen des Displays

        ' Skips the port digit and separator, so "1 12,50" gives "12,50 EURO".
        betrag = Right$(eingabe, laenge - 2) & " EURO"
        port.Output(betrag) 'Schreiben der Eingabe
        ' Pads to 20 characters, so "12,50 EURO" gets 10 spaces and longer text gets none.
        For zaehler = 1 To 20 - Len(betrag)
            port.Output(" ")
        Next
        port.Output("Vielen Dank!") 'Schreiben Vielen Dank!
        port.Output(Chr(&H16)) 'Ausgabe der Zeichen Chr$(22)

        port.PortOpen = False

        End

    End Sub

End Module
