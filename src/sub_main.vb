Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Diagnostics.Process

Module Sub_main
    Public ZKZH As String
    Public XM As String
    Public pcName As String
    ''' <summary>
    ''' Binds the ANSI entry point of shell32, so the string members of SHFILEOPSTRUCT are passed as
    ''' ANSI text; CopyFile and DelAFile are its callers here.
    ''' </summary>
    Public Declare Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    Public KSTime As Integer
    Public KS_YTime As Integer
    Public KS_Time As Integer
    Public KS_DeTime As Integer
    Public KS_OTime As Integer
    Public KS_STATE As String
    Public KS_D As String
    Public KS_Path As String
    Public KS_CS As String
    Public KS_TNO(0 To 6) As String
    Public KS_TM(0 To 6) As Boolean
    Public KS_SCORE(0 To 6) As Integer
    Public KS_opID(0 To 2) As String
    Public KS_opFN(0 To 2) As String
    Public Chk_ZN As Integer
    Public Fill_ZN As Integer
    Public Jud_ZN As Integer
    Public ZSCORE As Integer
    Public Score(0 To 6) As Single
    Public FX(0 To 6) As String
    Public ServerIP As String
    Public PDB As String
    Public PSA As String
    Public PWD As String
    Public pcID As String
    Public HisID As String
    Public KSDLConn As New SqlConnection
    Public DS_TK As New DataSet
    Public mf As Integer = 100

    ''' <summary>
    ''' Field order and types must match the layout that SHFileOperation reads, since the structure
    ''' is passed ByRef straight to the native call.
    ''' </summary>
    Public Structure SHFILEOPSTRUCT
        Dim hwnd As Integer
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Integer
        Dim fAnyOperationsAborted As Integer
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' Characters outside 32 to 126 are dropped, and each kept character is shifted by a fresh
    ''' random amount within the 95 printable codes. For example, 'A' (65) becomes 33, and with a
    ''' shift of 70 it becomes (33+70) Mod 95 = 8, giving '(' (40).
    ''' </summary>
    Public Sub SubCipher(ByVal Password As String, ByVal From_Text As String, ByRef To_Text As String)
        Dim x As Short, y As Short, FP As Integer
        To_Text = ""
        FP = NumericPassword(Password)
        ' Rnd(-1) followed by Randomize(seed) resets the VB generator, so the same password always
        ' yields the same shift sequence. SubDecipher repeats exactly this order to undo the
        ' shifts.
        Rnd(-1)
        Randomize(FP)
        For Y = 1 To From_Text.Length
            X = Asc(Mid(From_Text, Y, 1))
            If X >= 32 And X <= 126 Then
                X -= 32
                FP = CInt(Int(96 * Rnd()))
                X = ((X + FP) Mod 95)
                X += 32
                To_Text &= Chr(X)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reverses SubCipher when it is given the same password. Text that was dropped during
    ''' enciphering cannot come back.
    ''' </summary>
    Public Sub SubDecipher(ByVal Password As String, ByVal From_Text As String, ByRef To_Text As String)
        Dim x As Short, y As Short, FP As Integer
        To_Text = ""
        FP = NumericPassword(Password)
        Rnd(-1)
        Randomize(FP)
        For y = 1 To From_Text.Length
            x = Asc(Mid$(From_Text, y, 1))
            If x >= 32 And x <= 126 Then
                x -= 32
                FP = Int(96 * Rnd())
                ' VB Mod keeps the sign of the dividend, so a negative result needs the +95 on the
                ' next line. For example, '(' gives 8 - 70 = -62, then 33, then 'A' (65).
                x = (x - FP) Mod 95
                If x < 0 Then x += 95
                x += 32
                To_Text = To_Text & Chr(x)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Folds the password into a seed by XORing each character code shifted by two rotating
    ''' amounts, FP cycling mod 19 and FN mod 23. The first character always cancels out because
    ''' both shifts start at 0. For example, "AB" gives 65 Xor 65 = 0, then 66*2^7 Xor 66*2^13 =
    ''' 549120.
    ''' </summary>
    Private Function NumericPassword(ByVal Password As String) As Integer
        Dim FP As Integer, FN As Integer, C1 As Integer, C2 As Integer, P As Integer
        For C1 = 1 To Password.Length
            C2 = Asc(Mid$(Password, C1, 1))
            P = P Xor (C2 * 2 ^ FP)
            P = P Xor (C2 * 2 ^ FN)
            FP = (FP + 7) Mod 19
            FN = (FN + 13) Mod 23
        Next
        NumericPassword = P
    End Function

    Function zip(ByVal RTFStr As String) As Byte()
        Dim buf1() As Byte = System.Text.Encoding.Default.GetBytes(RTFStr)
        Dim ms1 As New IO.MemoryStream
        ' leaveOpen is True, so closing the GZip stream flushes the compressed data while ms1
        ' stays readable.
        Dim Ds1 As New IO.Compression.GZipStream(ms1, IO.Compression.CompressionMode.Compress, True)
        Ds1.Write(buf1, 0, buf1.Length)
        Ds1.Close()
        Ds1.Dispose()
        ms1.Position = 0
        ' Resizes the buffer to the compressed length and reads the whole memory stream back from
        ' position 0.
        ReDim buf1(CInt(ms1.Length) - 1)
        ms1.Read(buf1, 0, buf1.Length)
        ms1.Close()
        ms1.Dispose()
        Return buf1
    End Function

    ''' <summary>
    ''' Decodes with Encoding.Default, matching the encoding that zip uses.
    ''' </summary>
    Function unZip(ByVal ZipByte() As Byte) As String
        Return System.Text.Encoding.Default.GetString(unZipB(ZipByte))
    End Function

    Function unZipB(ByVal ZipByte() As Byte) As Byte()
        Dim ms1 As New IO.MemoryStream
        ms1.Write(ZipByte, 0, ZipByte.Length)
        ms1.Position = 0
        Dim Ds1 As New IO.Compression.GZipStream(ms1, IO.Compression.CompressionMode.Decompress, True)
        ' Output is gathered into a fixed buffer of 10240001 bytes, so the decompressed size must
        ' fit within that length.
        Dim buf1(10240000) As Byte
        Dim Llen As Integer = 0, Rlen As Integer
        Do
            ' Keeps reading until Read returns 0, while Llen tracks the total number of bytes
            ' written so far.
            Rlen = Ds1.Read(buf1, Llen, buf1.Length - Llen) : Llen += Rlen
        Loop While Rlen > 0
        ReDim unZipB(Llen - 1)
        Ds1.Close()
        Ds1.Dispose()
        ms1.Close()
        ms1.Dispose()
        Array.Copy(buf1, unZipB, Llen)
    End Function

    ''' <summary>
    ''' Works like zip, but compresses the raw bytes of a file instead of encoded text.
    ''' </summary>
    Function zipB(ByVal FPath As String) As Byte()
        Dim buf1() As Byte = IO.File.ReadAllBytes(FPath)
        Dim ms1 As New IO.MemoryStream
        Dim Ds1 As New IO.Compression.GZipStream(ms1, IO.Compression.CompressionMode.Compress, True)
        Ds1.Write(buf1, 0, buf1.Length)
        Ds1.Close()
        Ds1.Dispose()
        ms1.Position = 0
        ReDim buf1(CInt(ms1.Length) - 1)
        ms1.Read(buf1, 0, buf1.Length)
        ms1.Close()
        ms1.Dispose()
        Return buf1
    End Function

    Public Sub KillProc(ByVal PStr As String)
        Dim PcS() As Process
        ' The name must be given without the ".exe" extension, and every matching process is
        ' killed.
        PcS = Process.GetProcessesByName(PStr)
        If PcS.Length > 0 Then
            For K As Integer = 0 To PcS.Length - 1
                PcS(K).Kill()
            Next
        End If
    End Sub

    Public Function CopyFile(ByRef Mehwnd As Integer, ByRef SF As String, ByRef DF As String) As Boolean
        ' Any exception yields the default return of False.
        On Error Resume Next
        Dim MyF As New SHFILEOPSTRUCT
        MyF.hwnd = Mehwnd
        MyF.wFunc = 2 '复制文件
        ' Each path list must end with two null characters, as the shell file API requires.
        MyF.pFrom = SF & Chr(0) & Chr(0)
        MyF.pTo = DF & Chr(0) & Chr(0)
        MyF.fFlags = 532
        ' Returns True only when SHFileOperation returns 0.
        Return IIf(SHFileOperation(MyF) = 0, True, False)
    End Function

    Public Function DelAFile(ByRef Mehwnd As Integer, ByRef PF As String) As Boolean
        On Error Resume Next
        Dim MyF As New SHFILEOPSTRUCT
        MyF.hwnd = Mehwnd
        MyF.wFunc = 3 '删除文件
        ' Uses the same flags as CopyFile plus 512.
        MyF.fFlags = 532 + 512
        MyF.pFrom = PF & Chr(0) & Chr(0)
        Return IIf(SHFileOperation(MyF) = 0, True, False)
    End Function


End Module
