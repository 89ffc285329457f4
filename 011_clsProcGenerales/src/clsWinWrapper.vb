''' <summary>
''' Wraps kernel32 calls that describe the volume at a root path such as "C:\". Both volume
''' functions pass 256-character buffers for the label and the file system name.
''' </summary>
Public Class clsWinWrapper

    ''' <summary>
    ''' Returns one of the DRIVE_ values below for the given root path.
    ''' </summary>
    Public Declare Function GetDriveType Lib "kernel32.dll" Alias "GetDriveType" (ByVal lpRootPathName As String) As UInt32

    Private Declare Function GetVolumeInformation Lib "kernel32.dll" Alias "GetVolumeInformation" (ByVal lpRootPathName As String, _
    ByVal lpVolumeNameBuffer As System.Text.StringBuilder, _
    ByVal nVolumeNameSize As Integer, _
    ByRef lpVolumeSerialNumber As Integer, _
    ByRef lpMaximumComponentLength As Integer, _
    ByRef lpFileSystemFlags As Integer, _
    ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, _
    ByVal nFileSystemNameSize As Integer) As Boolean

    'Valor devuelto por GetDriveType

    Public Const DRIVE_UNKNOWN = 0    'La unidad no tiene un tipo determinado
    Public Const DRIVE_NO_ROOT_DIR = 1  'La ruta raíz no existe
    Public Const DRIVE_REMOVABLE = 2   'La unidad tiene un medio extraíble
    Public Const DRIVE_FIXED = 3   'La unidad tiene un medio fijo
    Public Const DRIVE_REMOTE = 4  'La unidad es remota (red)
    Public Const DRIVE_CDROM = 5     'La unidad es un CD-ROM
    Public Const DRIVE_RAMDISK = 6     'La unidad es una unidad RAM



    ''' <summary>
    ''' Returns the volume label, or an empty string when GetVolumeInformation reports failure, for
    ''' example for a path with no mounted volume.
    ''' </summary>
    Public Shared Function GetVolumeName(ByVal strRootPath As String) As String

        Dim strVolumeNameBuffer As New System.Text.StringBuilder(256)
        Dim strFileSystemNameBuffer As New System.Text.StringBuilder(256)
        Dim uVolumeSerialNumber As Integer = 0
        Dim uMaximumComponentLength As Integer = 0
        Dim uFileSystemFlags As Integer = 0

        If GetVolumeInformation(strRootPath, _
        strVolumeNameBuffer, 256, uVolumeSerialNumber, _
        uMaximumComponentLength, uFileSystemFlags, _
        strFileSystemNameBuffer, 256) Then
            Return strVolumeNameBuffer.ToString
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the volume serial number as decimal text. The call's Boolean result is not checked,
    ''' so a failed call leaves the serial at its initial 0 and the function returns "0".
    ''' </summary>
    Public Shared Function GetInformations(ByVal strRootPath As String) As String

        Dim strVolumeNameBuffer As New System.Text.StringBuilder(256)
        Dim strFileSystemNameBuffer As New System.Text.StringBuilder(256)
        Dim uVolumeSerialNumber As Integer = 0
        Dim uMaximumComponentLength As Integer = 0
        Dim uFileSystemFlags As Integer = 0

        GetVolumeInformation(strRootPath, strVolumeNameBuffer, _
                             strVolumeNameBuffer.Capacity, uVolumeSerialNumber, _
                             uMaximumComponentLength, uFileSystemFlags, _
                             strFileSystemNameBuffer, strFileSystemNameBuffer.Capacity)

        ' The API writes an unsigned 32-bit serial into a signed Integer, so serials with the high
        ' bit set arrive negative. Abs makes the text positive, turning -5 into "5".
        Return System.Math.Abs(uVolumeSerialNumber).ToString()
    End Function

End Class
