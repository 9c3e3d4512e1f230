''' <summary>
''' Declares native functions for the rest of the program: GetAsyncKeyState and Sleep from Windows,
''' plus LQUG01_s.dll functions bound by ordinal (Alias "#n"), so the names used here need not match
''' any exported name. Most DLL calls take an integer address, and their strings are marshaled as
''' ANSI by default under Declare.
''' </summary>
Module Module1

    Public Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As UShort
    Public Declare Sub Sleep Lib "kernel32" Alias _
    "Sleep" (ByVal dwMilliseconds As Integer)

    Public Declare Function Ginit Lib "LQUG01_s.dll" Alias "#109" (ByVal address As Integer) As Integer
    Public Declare Function Gwrite Lib "LQUG01_s.dll" Alias "#100" (ByVal address As Integer, ByVal SCPI As String) As Integer
    Public Declare Function Gread Lib "LQUG01_s.dll" Alias "#101" (ByVal address As Integer) As String
    Public Declare Function Gquery Lib "LQUG01_s.dll" Alias "#113" (ByVal address As Integer, ByVal SCPI As String) As String
    Public Declare Function GfindVB Lib "LQUG01_s.dll" Alias "#104" () As String
    Public Declare Function GetFWVersion Lib "LQUG01_s.dll" Alias "#108" () As Double
    Public Declare Function Gfilesave Lib "LQUG01_s.dll" Alias "#114" (ByVal address As Integer, ByVal mode As Byte, ByVal filename As String) As Integer


End Module
