''' <summary>
''' Declares the native entry points of one DLL so the rest of the program can call them as ordinary
''' functions; Form1 uses Gwrite to send command strings and Gread to receive replies, each keyed by
''' an integer device address.
''' </summary>
Module UG01VB32

 ''' <summary>
 ''' Alias "#100" imports the function by ordinal rather than by exported name, and the library is
 ''' loaded from a fixed absolute path, so a missing or moved DLL fails at the first call.
 ''' </summary>
 Public Declare Function Gwrite Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#100" (ByVal address As Integer, ByVal SCPI As String) As Integer
 Public Declare Function Gbwrite Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#111" (ByVal address As Integer, ByVal mode As Boolean, ByVal SCPI As String) As Integer
 Public Declare Function Gread Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#101" (ByVal address As Integer) As String
 Public Declare Function Gbread Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#112" (ByVal address As Integer) As String
 Public Declare Function Gfind Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#104" () As String
 Public Declare Function Ginit Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#109" (ByVal address As Integer) As Integer
 Public Declare Function Gquery Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#113" (ByVal address As Integer, ByVal SCPI As String) As String
 Public Declare Function Gfilesave Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#114" (ByVal address As Integer, ByVal mode As Byte, ByVal filename As String) As Integer
 Public Declare Function bdatalength Lib "C:\Program Files\LQElectronics\UG01\UG01API\LQUG01_s.dll" Alias "#115" () As Long
End Module
