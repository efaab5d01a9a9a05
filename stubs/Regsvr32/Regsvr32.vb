' Stand-in for Windows' Regsvr32.exe, which registers a COM DLL (AKsxt asks for DAO and ADO).
' There is no COM here: it only says which DLL it was asked to register, and succeeds.
Module Regsvr32
    Function Main(ByVal args As String()) As Integer
        Console.WriteLine("Regsvr32 stand-in: " & String.Join(" ", args))
        Return 0
    End Function
End Module
