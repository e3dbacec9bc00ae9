' Declares the Win32 MessageBeep function from user32 so the program can play a system sound
' chosen through MessageBeepType.
Imports System.Runtime.InteropServices

Public Module GestioneSuoni

  <DllImport("USER32.DLL", EntryPoint:="MessageBeep", SetLastError:=True)> _
Public Function MessageBeep(ByVal type As MessageBeepType) As Boolean
  End Function

  Public Enum MessageBeepType
    [Default] = -1
    OK = &H0
    [Error] = &H10
    Question = &H20
    Warning = &H30
    Information = &H40
  End Enum

End Module
