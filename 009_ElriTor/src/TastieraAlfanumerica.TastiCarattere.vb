' Turns clicks on the on-screen character keys into text, with one handler per key that picks its
' output from the shared _MODE value and hands it to RaiseEventKeyClick. Every handler follows the
' same path: read _MODE, choose a string through an eight-way Select Case, raise that string, then
' call RilasciaSHIFTALTGR when a real control sent the event. _MODE is only read here, so whatever
' sets it elsewhere in the class decides which case of every key's table is used. Letter keys give
' lowercase for modes 0 and 3 and uppercase for 1 and 2. Symbol keys give one value for each pair
' of modes: 0/1, 2/3, 4/5 and 6/7.
Partial Public Class TastieraAlfanumerica
    Inherits UserControl

    ''' <summary>
    ''' Chooses which case of every key's table applies. The handlers expect 0 to 7; any other value
    ''' matches no Case, so the key emits an empty string. As an Int32 field it starts at 0 until
    ''' something else in the class sets it, so the first case of each table is used.
    ''' </summary>
    Private _MODE As Int32


    ''' <summary>
    ''' Handles both Click and DoubleClick, so a quick second press still types on controls that
    ''' report it as DoubleClick rather than Click. Modes 0 and 1 give "'", modes 2 and 3 give "?",
    ''' and modes 4 to 7 give an empty string.
    ''' </summary>
    Private Sub _Key_013_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_013.Click, _Key_013.DoubleClick
        Try
            ' Starting empty means a _MODE outside 0 to 7 falls through every Case and still
            ' reaches RaiseEventKeyClick, with "".
            Dim strChar As String = ""
            ' Each Case is an exact match on _MODE. There is no Case Else, so the empty default
            ' set above is the only fallback.
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "'"
                Case 1 'MAIUSC
                    strChar = "'"
                Case 2 ' ALTGR
                    strChar = "?"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "?"
                ' On this key every mode from 4 to 7 yields "", so a click in those modes still
                ' raises an event, carrying an empty string.
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' Raised unconditionally, even when strChar is empty, so listeners must accept "" and
            ' not treat it as a typed character.
            RaiseEventKeyClick(strChar)
            ' Only a call with a non-Nothing sender reaches RilasciaSHIFTALTGR. Calling this
            ' handler from code with Nothing emits the character but skips that call, so anything
            ' it would change stays as it was.
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            ' An exception from the lookup, from RaiseEventKeyClick or from RilasciaSHIFTALTGR is
            ' passed on to whoever raised the click. Nothing here recovers from it.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the other keys: modes 0 and 1 give "ì", modes 2 and 3 give "^", and modes 4 to
    ''' 7 give "". Modes 0 and 1 match, so this key has no separate uppercase form of its accented
    ''' letter.
    ''' </summary>
    Private Sub _Key_014_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_014.Click, _Key_014.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "ì"
                Case 1 'MAIUSC
                    strChar = "ì"
                Case 2 ' ALTGR
                    strChar = "^"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "^"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' If RaiseEventKeyClick throws, the release step below is skipped and the exception
            ' goes straight to the Catch.
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Letter table. With _MODE = 3 the Select lands on Case 3 and raises "q", while _MODE = 2
    ''' raises "Q". Lowercase comes from modes 0 and 3, uppercase from modes 1 and 2, and modes 4 to
    ''' 7 raise "".
    ''' </summary>
    Private Sub _Key_017_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_017.Click, _Key_017.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "q"
                Case 1 'MAIUSC
                    strChar = "Q"
                ' Mode 2 gives uppercase, just like mode 1, and mode 3 switches back to lowercase.
                ' For letters, the two lower modes cancel each other out rather than stacking.
                Case 2 ' ALTGR
                    strChar = "Q"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "q"
                ' This key produces no letter in modes 4 to 7. A click still raises "" and still
                ' reaches the release call.
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same letter pattern as the q key: "w" for modes 0 and 3, "W" for modes 1 and 2, and "" for
    ''' modes 4 to 7.
    ''' </summary>
    Private Sub _Key_018_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_018.Click, _Key_018.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "w"
                Case 1 'MAIUSC
                    strChar = "W"
                Case 2 ' ALTGR
                    strChar = "W"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "w"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' The character is chosen and delivered before RilasciaSHIFTALTGR runs, so this click
            ' always uses the _MODE in force when it arrived.
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Of the letter keys here, only this one gives a character in modes 4 and 5: both give "€",
    ''' while modes 6 and 7 give "". For example, _MODE = 5 raises "€" and _MODE = 1 raises "E".
    ''' </summary>
    Private Sub _Key_019_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_019.Click, _Key_019.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "e"
                Case 1 'MAIUSC
                    strChar = "E"
                Case 2 ' ALTGR
                    strChar = "E"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "e"
                Case 4 ' SHIFT PREMUTO
                    ' Modes 4 and 5 share the euro sign, so what tells those two modes apart makes
                    ' no difference on this key.
                    strChar = "€"
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = "€"
                Case 6 ' SHIFT PREMUTO ALTGR
                    ' Modes 6 and 7 give nothing here even though modes 4 and 5 do. The key's
                    ' output in 4 and 5 does not carry over to 6 and 7.
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "r" for modes 0 and 3, "R" for 1 and 2, and "" for 4 to 7. Each key holds its own copy
    ''' of the table, so a change to the letter pattern must be repeated in every letter handler.
    ''' </summary>
    Private Sub _Key_020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_020.Click, _Key_020.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "r"
                Case 1 'MAIUSC
                    strChar = "R"
                Case 2 ' ALTGR
                    strChar = "R"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "r"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Worked case: with _MODE = 0 the first Case matches and "t" is raised. With _MODE = 1 or 2 it
    ''' is "T", and with _MODE = 7 it is an empty string.
    ''' </summary>
    Private Sub _Key_021_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_021.Click, _Key_021.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "t"
                Case 1 'MAIUSC
                    strChar = "T"
                Case 2 ' ALTGR
                    strChar = "T"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "t"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "y" for modes 0 and 3 and "Y" for 1 and 2. Modes 4 to 7, or any value outside 0 to 7,
    ''' leave strChar empty.
    ''' </summary>
    Private Sub _Key_022_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_022.Click, _Key_022.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "y"
                Case 1 'MAIUSC
                    strChar = "Y"
                Case 2 ' ALTGR
                    strChar = "Y"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "y"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "u" for modes 0 and 3, "U" for 1 and 2, and "" for 4 to 7. The release call still
    ''' follows every click, whatever was emitted.
    ''' </summary>
    Private Sub _Key_023_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_023.Click, _Key_023.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "u"
                Case 1 'MAIUSC
                    strChar = "U"
                Case 2 ' ALTGR
                    strChar = "U"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "u"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "i" for modes 0 and 3 and "I" for 1 and 2. Because DoubleClick is also handled, each
    ''' press the control reports as either event emits the letter once.
    ''' </summary>
    Private Sub _Key_024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_024.Click, _Key_024.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "i"
                Case 1 'MAIUSC
                    strChar = "I"
                Case 2 ' ALTGR
                    strChar = "I"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "i"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "o" for modes 0 and 3, "O" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_025_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_025.Click, _Key_025.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "o"
                Case 1 'MAIUSC
                    strChar = "O"
                Case 2 ' ALTGR
                    strChar = "O"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "o"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "p" for modes 0 and 3 and "P" for 1 and 2. For example, _MODE = 2 reaches Case 2 and
    ''' raises "P".
    ''' </summary>
    Private Sub _Key_026_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_026.Click, _Key_026.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "p"
                Case 1 'MAIUSC
                    strChar = "P"
                Case 2 ' ALTGR
                    strChar = "P"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "p"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' One of the keys where all eight modes give a character: "è" for modes 0 and 1, "é" for 2 and
    ''' 3, "[" for 4 and 5, and "{" for 6 and 7. For example, _MODE = 6 raises "{".
    ''' </summary>
    Private Sub _Key_027_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_027.Click, _Key_027.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "è"
                Case 1 'MAIUSC
                    strChar = "è"
                Case 2 ' ALTGR
                    strChar = "é"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "é"
                Case 4 ' SHIFT PREMUTO
                    ' Modes 4 and 5 give the same bracket, so what separates them has no effect on
                    ' this key.
                    strChar = "["
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = "["
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = "{"
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = "{"
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "+" for modes 0 and 1, "*" for 2 and 3, "]" for 4 and 5, and "}" for 6 and 7. Together
    ''' with the è key, modes 4 to 7 give the opening and closing forms of the same bracket.
    ''' </summary>
    Private Sub _Key_028_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_028.Click, _Key_028.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "+"
                Case 1 'MAIUSC
                    strChar = "+"
                Case 2 ' ALTGR
                    strChar = "*"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "*"
                Case 4 ' SHIFT PREMUTO
                    strChar = "]"
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = "]"
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = "}"
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = "}"
            End Select
            ' An empty string is never produced here for modes 0 to 7, so this key raises a
            ' visible character in every mode the table lists.
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "a" for modes 0 and 3, "A" for 1 and 2, and "" for 4 to 7. For example, _MODE = 3
    ''' raises lowercase "a".
    ''' </summary>
    Private Sub _Key_031_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_031.Click, _Key_031.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "a"
                Case 1 'MAIUSC
                    strChar = "A"
                Case 2 ' ALTGR
                    strChar = "A"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "a"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Gives "s" for modes 0 and 3 and "S" for 1 and 2. Modes 4 to 7 fall to their empty Case
    ''' entries.
    ''' </summary>
    Private Sub _Key_032_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_032.Click, _Key_032.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "s"
                Case 1 'MAIUSC
                    strChar = "S"
                Case 2 ' ALTGR
                    strChar = "S"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "s"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "d" for modes 0 and 3, "D" for 1 and 2, and "" for 4 to 7.
    ''' </summary>
    Private Sub _Key_033_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_033.Click, _Key_033.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "d"
                Case 1 'MAIUSC
                    strChar = "D"
                Case 2 ' ALTGR
                    strChar = "D"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "d"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "f" for modes 0 and 3 and "F" for 1 and 2. A click with a Nothing sender still raises
    ''' the letter but skips RilasciaSHIFTALTGR.
    ''' </summary>
    Private Sub _Key_034_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_034.Click, _Key_034.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "f"
                Case 1 'MAIUSC
                    strChar = "F"
                Case 2 ' ALTGR
                    strChar = "F"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "f"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "g" for modes 0 and 3, "G" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_035_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_035.Click, _Key_035.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "g"
                Case 1 'MAIUSC
                    strChar = "G"
                Case 2 ' ALTGR
                    strChar = "G"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "g"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "h" for modes 0 and 3 and "H" for 1 and 2. For example, _MODE = 1 matches Case 1 and
    ''' raises "H".
    ''' </summary>
    Private Sub _Key_036_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_036.Click, _Key_036.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "h"
                Case 1 'MAIUSC
                    strChar = "H"
                Case 2 ' ALTGR
                    strChar = "H"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "h"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "j" for modes 0 and 3, "J" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_037_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_037.Click, _Key_037.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "j"
                Case 1 'MAIUSC
                    strChar = "J"
                Case 2 ' ALTGR
                    strChar = "J"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "j"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "k" for modes 0 and 3 and "K" for 1 and 2. Any exception during the raise or release
    ''' goes back to the caller through the Catch.
    ''' </summary>
    Private Sub _Key_038_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_038.Click, _Key_038.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "k"
                Case 1 'MAIUSC
                    strChar = "K"
                Case 2 ' ALTGR
                    strChar = "K"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "k"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "l" for modes 0 and 3, "L" for 1 and 2, and "" for 4 to 7.
    ''' </summary>
    Private Sub _Key_039_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_039.Click, _Key_039.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "l"
                Case 1 'MAIUSC
                    strChar = "L"
                Case 2 ' ALTGR
                    strChar = "L"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "l"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "ò" for modes 0 and 1, "ç" for 2 and 3, "@" for 4 and 5, and "" for 6 and 7. For
    ''' example, _MODE = 4 raises "@".
    ''' </summary>
    Private Sub _Key_040_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_040.Click, _Key_040.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "ò"
                Case 1 'MAIUSC
                    strChar = "ò"
                Case 2 ' ALTGR
                    strChar = "ç"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "ç"
                Case 4 ' SHIFT PREMUTO
                    strChar = "@"
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = "@"
                ' Modes 6 and 7 have no character on this key, so they raise "" even though modes
                ' 4 and 5 do produce one.
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "à" for modes 0 and 1, "°" for 2 and 3, "#" for 4 and 5, and "" for 6 and 7. For
    ''' example, _MODE = 5 raises "#".
    ''' </summary>
    Private Sub _Key_041_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_041.Click, _Key_041.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "à"
                Case 1 'MAIUSC
                    strChar = "à"
                Case 2 ' ALTGR
                    strChar = "°"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "°"
                Case 4 ' SHIFT PREMUTO
                    strChar = "#"
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = "#"
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' Same unconditional raise as every key, so an empty result in modes 6 and 7 still
            ' reaches listeners.
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "ù" for modes 0 and 1 and "§" for 2 and 3, while all of modes 4 to 7 give "". Like the
    ''' other accented keys, it has no uppercase form.
    ''' </summary>
    Private Sub _Key_042_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_042.Click, _Key_042.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "ù"
                Case 1 'MAIUSC
                    strChar = "ù"
                Case 2 ' ALTGR
                    strChar = "§"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "§"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Gives "&lt;" for modes 0 and 1 and "&gt;" for 2 and 3, so both angle brackets come from this
    ''' one key. Modes 4 to 7 give "".
    ''' </summary>
    Private Sub _Key_044_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_044.Click, _Key_044.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "<"
                Case 1 'MAIUSC
                    strChar = "<"
                Case 2 ' ALTGR
                    strChar = ">"
                Case 3 ' MAIUSC+ALTGR
                    strChar = ">"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "z" for modes 0 and 3, "Z" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_045_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_045.Click, _Key_045.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "z"
                Case 1 'MAIUSC
                    strChar = "Z"
                Case 2 ' ALTGR
                    strChar = "Z"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "z"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "x" for modes 0 and 3 and "X" for 1 and 2. For example, _MODE = 2 raises "X".
    ''' </summary>
    Private Sub _Key_046_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_046.Click, _Key_046.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "x"
                Case 1 'MAIUSC
                    strChar = "X"
                Case 2 ' ALTGR
                    strChar = "X"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "x"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "c" for modes 0 and 3, "C" for 1 and 2, and "" for 4 to 7.
    ''' </summary>
    Private Sub _Key_047_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_047.Click, _Key_047.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "c"
                Case 1 'MAIUSC
                    strChar = "C"
                Case 2 ' ALTGR
                    strChar = "C"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "c"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "v" for modes 0 and 3 and "V" for 1 and 2. Modes 4 to 7 fall to empty Case entries.
    ''' </summary>
    Private Sub _Key_048_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_048.Click, _Key_048.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "v"
                Case 1 'MAIUSC
                    strChar = "V"
                Case 2 ' ALTGR
                    strChar = "V"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "v"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives "b" for modes 0 and 3, "B" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_049_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_049.Click, _Key_049.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "b"
                Case 1 'MAIUSC
                    strChar = "B"
                Case 2 ' ALTGR
                    strChar = "B"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "b"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "n" for modes 0 and 3 and "N" for 1 and 2. For example, _MODE = 0 raises "n".
    ''' </summary>
    Private Sub _Key_050_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_050.Click, _Key_050.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "n"
                Case 1 'MAIUSC
                    strChar = "N"
                Case 2 ' ALTGR
                    strChar = "N"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "n"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "m" for modes 0 and 3, "M" for 1 and 2, and "" for modes 4 to 7.
    ''' </summary>
    Private Sub _Key_051_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_051.Click, _Key_051.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = "m"
                Case 1 'MAIUSC
                    strChar = "M"
                Case 2 ' ALTGR
                    strChar = "M"
                Case 3 ' MAIUSC+ALTGR
                    strChar = "m"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' Raised before the release step, as on every key, so a failure here leaves the
            ' release step unrun for this click.
            RaiseEventKeyClick(strChar)
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Gives "," for modes 0 and 1 and ";" for 2 and 3, while modes 4 to 7 give "". For example,
    ''' _MODE = 3 raises ";".
    ''' </summary>
    Private Sub _Key_052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Key_052.Click, _Key_052.DoubleClick
        Try
            Dim strChar As String = ""
            Select Case _MODE
                Case 0 'NORMALE
                    strChar = ","
                Case 1 'MAIUSC
                    strChar = ","
                Case 2 ' ALTGR
                    strChar = ";"
                Case 3 ' MAIUSC+ALTGR
                    strChar = ";"
                Case 4 ' SHIFT PREMUTO
                    strChar = ""
                Case 5 ' SHIFT PREMUTO MAIUSC 
                    strChar = ""
                Case 6 ' SHIFT PREMUTO ALTGR
                    strChar = ""
                Case 7 ' SHIFT PREMUTO MAIUSC+ALTGR
                    strChar = ""
            End Select
            ' As on every other key, the string is raised even when empty, and the release step
            ' then depends only on sender being non-Nothing.
            RaiseEventKeyClick(strChar)
            ' Placed after the raise so the character is delivered before RilasciaSHIFTALTGR runs.
            ' A direct call with a Nothing sender never reaches it.
            If Not IsNothing(sender) Then
                RilasciaSHIFTALTGR()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
