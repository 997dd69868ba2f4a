''' <summary>The 44-byte RIFF/WAVE header of a PCM file, in file order.</summary>
<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
Public Structure sFileHeader
    ''' <summary>
    ''' Pack:=1 keeps the fields end to end with no padding, so nine Integers and four Shorts give
    ''' 36 + 8 = 44 bytes.
    ''' </summary>
    Public lRiff As Integer
    Public lFileSize As Integer
    Public lWave As Integer
    Public lFormat As Integer
    Public lFormatLength As Integer
    Public wFormatTag As Short
    Public nChannels As Short
    Public nSamplesPerSec As Integer
    Public nAvgBytesPerSec As Integer
    Public nBlockAlign As Short
    Public wBitsPerSample As Short
    Public lType As Integer
    Public lLen As Integer
End Structure
