' Wraps kernel32 calls for inspecting drives. GetDriveType is exposed directly, and its result can
' be compared with the DRIVE_ constants. The private GetVolumeInformation declaration is shared by
' two helpers; each one passes a root path such as c:\ together with fresh 256-character buffers.
' GetVolumeName returns the volume label, or an empty string when the call reports failure, while
' GetInformations returns the volume serial number as decimal text. No state is kept between
' calls, so the helpers can be called in any order.
Imports System.Runtime.InteropServices

Public Class clsWinWrapper

    '---> WIN API Constants
    Public Const DRIVE_UNKNOWN = 0
    ''' <summary>
    ''' Values 1 to 6, like DRIVE_UNKNOWN above, follow the codes that GetDriveType returns.
    ''' </summary>
    Public Const DRIVE_NO_ROOT_DIR = 1
    Public Const DRIVE_REMOVABLE = 2
    Public Const DRIVE_FIXED = 3
    Public Const DRIVE_REMOTE = 4
    Public Const DRIVE_CDROM = 5
    Public Const DRIVE_RAMDISK = 6

    '---> WIN Api calls
    <DllImport("kernel32.dll", EntryPoint:="GetDriveType")>
    Public Shared Function GetDriveType(ByVal lpRootPathName As String) As UInteger
    End Function

    ''' <summary>
    ''' The serial number, maximum component length and flags come back through the ByRef Integers,
    ''' while names are written into the StringBuilder buffers, whose sizes are passed in
    ''' characters.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")>
    Private Shared Function GetVolumeInformation(ByVal lpRootPathName As String,
                                                 ByVal lpVolumeNameBuffer As System.Text.StringBuilder,
                                                 ByVal nVolumeNameSize As Integer,
                                                 ByRef lpVolumeSerialNumber As Integer,
                                                 ByRef lpMaximumComponentLength As Integer,
                                                 ByRef lpFileSystemFlags As Integer,
                                                 ByVal lpFileSystemNameBuffer As System.Text.StringBuilder,
                                                 ByVal nFileSystemNameSize As Integer) As Boolean
    End Function

    '-----> Get Volume Name
    '-----> >> Send a Drive root path (i.e. c:\)
    Public Shared Function GetVolumeName(ByVal strRootPath As String) As String
        ' The file system name buffer is filled as well, but its text is discarded.
        Dim lpVolumeNameBuffer As New System.Text.StringBuilder(256)
        Dim lpFileSystemNameBuffer As New System.Text.StringBuilder(256)

        Dim dwDriveID, dwMaxLen, dwFSysFlags As Integer

        If GetVolumeInformation(strRootPath,
                                lpVolumeNameBuffer,
                                256,
                                dwDriveID,
                                dwMaxLen,
                                dwFSysFlags,
                                lpFileSystemNameBuffer,
                                256) Then

            ' A drive that has no label gives an empty string, the same result as a failed call.
            GetVolumeName = lpVolumeNameBuffer.ToString
        Else
            GetVolumeName = ""
        End If
    End Function
    '-----> Get the Drive Serial #
    '-----> >> Send a Drive root path (i.e. c:\)
    Public Shared Function GetInformations(ByVal strRootPath As String) As String
        Dim lpVolumeNameBuffer As New System.Text.StringBuilder(256)
        Dim lpFileSystemNameBuffer As New System.Text.StringBuilder(256)

        Dim dwDriveID, dwMaxLen, dwFSysFlags As Integer

        ' Passing each buffer's Capacity gives the same 256 that GetVolumeName passes literally.
        GetVolumeInformation(strRootPath,
                             lpVolumeNameBuffer,
                             lpVolumeNameBuffer.Capacity,
                             dwDriveID,
                             dwMaxLen,
                             dwFSysFlags,
                             lpFileSystemNameBuffer,
                             lpFileSystemNameBuffer.Capacity)
        ' The serial is a 32-bit value read into a signed Integer, so a serial with the top bit
        ' set arrives negative, and Math.Abs drops the sign, for example -1234 becomes "1234".
        dwDriveID = Math.Abs(dwDriveID)
        Return dwDriveID.ToString()
    End Function

End Class
