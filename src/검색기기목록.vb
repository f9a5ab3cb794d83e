Imports Microsoft.Win32

Module 검색기기목록

    ' Install folders of the emulators 0 to 7, filled by 겟_기기. Index 8 is never looked up.
    Public 가상에뮬_디렉토리(8) As String

    ''' <summary>
    ''' Returns InstallDir of the emulator's HKEY_LOCAL_MACHINE key as stored. A missing key throws,
    ''' a missing value gives Nothing.
    ''' </summary>
    Public Function 겟_INSTALL_PATH(번호 As Integer) As String
        Dim 키목록() As String = {"SOFTWARE\Genymobile\Genymotion", "SOFTWARE\BlueStacks", "SOFTWARE\Windroy", "SOFTWARE\Nox",
                                 "SOFTWARE\Microvirt\MEmu", "SOFTWARE\AMI\DuOS", "SOFTWARE\KOPLAYER", "SOFTWARE\TianTian"}

        Return Registry.LocalMachine.OpenSubKey(키목록(번호)).GetValue("InstallDir")
    End Function
End Module
