' Finds the ADB executables of up to eight installed emulators plus the program's own copy, shows
' each one's version and size in tooltips, and replaces the chosen ones with a source build from
' the program's ADB folder. 겟_기기 fills the shared 가상에뮬_디렉토리 array and stores each target's full
' exe path in its checkbox Tag. 겟_소스기기 does the same for the source radio buttons. The selected
' radio's name is kept in ADB그룹.Tag, and 셋_파일교체 reads it later. A replace first ends every running
' ADB process, because a running exe cannot be deleted, and then deletes and copies each checked
' target.
Imports System.IO

Public Class ADB_메인

    Private Sub ADB_메인_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        겟_기기()
        겟_소스기기()
    End Sub

    Private Sub 겟_기기()

        Dim i As Integer

        ' A failed path lookup is swallowed, so that slot keeps whatever value it held before, and
        ' the checkbox enables only when that value is non-empty. Checkbox 8 is outside this loop
        ' and keeps its designer Enabled state.
        For i = 0 To 7
            Try
                가상에뮬_디렉토리(i) = 검색기기목록.겟_INSTALL_PATH(i)
            Catch ex As Exception

            End Try

            ' The separator is part of the suffix only for indexes 0, 6, 7 and 8; indexes 1 to 5
            ' append the file name straight onto the stored directory text.
            With 검색그룹.Controls("검색기기_체크_" & i)
                If Not 가상에뮬_디렉토리(i) = "" Then
                    .Enabled = True
                Else
                    .Enabled = False
                End If

            End With
        Next

        윈드_삭제버튼.Enabled = 검색기기_체크_2.Enabled

        검색기기_체크_0.Tag = 가상에뮬_디렉토리(0) & "\tools\adb.exe"
        검색기기_체크_1.Tag = 가상에뮬_디렉토리(1) & "HD-ADB.exe"
        검색기기_체크_2.Tag = 가상에뮬_디렉토리(2) & "ADB.exe"
        검색기기_체크_3.Tag = 가상에뮬_디렉토리(3) & "NOX_ADB.exe"
        검색기기_체크_4.Tag = 가상에뮬_디렉토리(4) & "ADB.exe"
        검색기기_체크_5.Tag = 가상에뮬_디렉토리(5) & "ADB.exe"
        검색기기_체크_6.Tag = 가상에뮬_디렉토리(6) & "\Tools\ADB.exe"
        검색기기_체크_7.Tag = 가상에뮬_디렉토리(7) & "\Tools\ADB.exe"
        검색기기_체크_8.Tag = My.Application.Info.DirectoryPath & "\ADB\ADB.exe"

        For i = 0 To 8

            With 검색그룹.Controls("검색기기_체크_" & i)

                If .Enabled Then
                    Dim 버전 As String
                    Dim 파일크기 As String

                    버전 = CMD_VERSION(.Tag, "version")
                    파일크기 = 겟_파일정보(.Tag)

                    ' "0" means the size could not be read or the file is empty, so no KB figure
                    ' is shown; for example, 2,048,000 bytes gives 2048000 \ 1024 = 2000KB.
                    If 파일크기 = "0" Then
                        툴팁.SetToolTip(검색그룹.Controls("검색기기_체크_" & i), .Tag & vbNewLine & 버전)
                    Else
                        툴팁.SetToolTip(검색그룹.Controls("검색기기_체크_" & i), .Tag & vbNewLine & 버전 & Val(파일크기) \ 1024 & "KB")
                    End If

                End If
            End With
        Next

    End Sub

    Private Sub 기기_검색_버튼_Click(sender As Object, e As EventArgs) Handles 기기_검색_버튼.Click
        겟_기기()
    End Sub

    Private Sub 겟_소스기기()

        ' Sets the default source to 타입_옵션_1 before any radio event, so 셋_파일교체 always finds a
        ' control name here.
        ADB그룹.Tag = "타입_옵션_1"
        Dim i As Integer
        For i = 0 To 5
            ' Each radio's Tag holds only a file name, which is resolved inside the program's ADB
            ' folder.
            With ADB그룹.Controls("타입_옵션_" & i)

                Dim 버전 As String
                Dim 파일크기 As String

                버전 = CMD_VERSION(My.Application.Info.DirectoryPath & "\ADB\" & .Tag, "version")
                파일크기 = 겟_파일정보(My.Application.Info.DirectoryPath & "\ADB\" & .Tag)

                If 파일크기 = "0" Then
                    툴팁.SetToolTip(ADB그룹.Controls("타입_옵션_" & i), 버전)
                Else
                    툴팁.SetToolTip(ADB그룹.Controls("타입_옵션_" & i), 버전 & Val(파일크기) \ 1024 & "KB")
                End If

            End With
        Next
    End Sub

    ''' <summary>
    ''' The parameter is Object because callers pass control Tags. FileInfo accepts a missing path,
    ''' and it is reading Length that throws and gives "0". The Long length is returned as text
    ''' through implicit conversion.
    ''' </summary>
    Private Function 겟_파일정보(파일명 As Object) As String
        Try
            Dim 파일정보 As New IO.FileInfo(파일명)
            Return 파일정보.Length
        Catch ex As Exception
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Runs the exe once with the given argument and returns its stdout. "파일없음" means the process
    ''' could not start, and "검색실패" means it timed out or exited with a negative code.
    ''' </summary>
    Private Function CMD_VERSION(명령 As String, 옵션 As String) As String

        Dim pProcess As New Process
        Dim pProcessStartInfo As New ProcessStartInfo

        pProcessStartInfo.FileName = 명령
        pProcessStartInfo.Arguments = 옵션
        pProcessStartInfo.WorkingDirectory = My.Application.Info.DirectoryPath

        ' Shell execution must be off for standard output to be redirected.
        pProcessStartInfo.UseShellExecute = False ' 기본 : True
        pProcessStartInfo.RedirectStandardOutput = True
        pProcessStartInfo.CreateNoWindow = True ' 기본 : False
        pProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden ' 기본 : Normal

        pProcess.StartInfo = pProcessStartInfo

        Try
            pProcess.Start()
        Catch ex As Exception
            Return "파일없음"
        End Try

        Dim 결과값 As String = pProcess.StandardOutput.ReadToEnd()

        Dim ExitCode As Integer
        ' ReadToEnd returns once output closes, which can come before the process exits, so the exit
        ' is waited for up to 5 seconds. A process still running then is stopped and counted as a failure.
        If Not pProcess.WaitForExit(5000) Then
            ' A process with a responsive window is asked to close, and any other process is
            ' killed; errors are ignored because the process may already have ended.
            If pProcess.Responding AndAlso pProcess.MainWindowHandle <> IntPtr.Zero Then
                Try : pProcess.CloseMainWindow() : Catch ex As Exception : End Try
            Else
                Try : pProcess.Kill() : Catch ex As Exception : End Try
            End If
            ExitCode = -1
        Else
            ExitCode = pProcess.ExitCode
        End If
        pProcess.Dispose()

        If ExitCode < 0 Then
            Return "검색실패"
        End If

        Return 결과값
    End Function

    Private Sub 윈드_삭제버튼_Click(sender As Object, e As EventArgs) Handles 윈드_삭제버튼.Click
        Try
            ' Deletes the path in checkbox 2's Tag, then rescans even when the answer is No, so
            ' the button and tooltips reflect the file's current state.
            If MsgBox("윈드로이드용 ADB 파일을 삭제하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.IO.File.Delete(검색기기_체크_2.Tag)
            End If
            겟_기기()
        Catch ex As Exception
            MsgBox("윈드로이드용 ADB 파일삭제 중 오류")
        End Try


    End Sub

    Private Sub 교체_버튼_Click(sender As Object, e As EventArgs) Handles 교체_버튼.Click
        If MsgBox("선택된 ADB 파일을 교체하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            셋_파일교체()
            겟_기기()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all six source radios. Only the newly checked radio writes its name, so
    ''' the unchecked event of the old one changes nothing.
    ''' </summary>
    Private Sub 타입_옵션_0_CheckedChanged(sender As Object, e As EventArgs) Handles 타입_옵션_4.CheckedChanged, 타입_옵션_3.CheckedChanged, 타입_옵션_2.CheckedChanged, 타입_옵션_1.CheckedChanged, 타입_옵션_5.CheckedChanged, 타입_옵션_0.CheckedChanged
        Try
            If sender.Checked = True Then
                ADB그룹.Tag = sender.name
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 셋_파일교체()

        Dim ADB원본Ctrl As Control
        Dim ADB타겟Ctrl As CheckBox
        ' ADB그룹.Tag holds a control name such as "타입_옵션_1", so the lookup is by name.
        ADB원본Ctrl = ADB그룹.Controls(ADB그룹.Tag) '소스 선택

        Dim ADB원본파일, ADB타겟파일 As String
        ADB원본파일 = My.Application.Info.DirectoryPath & "\ADB\" & ADB원본Ctrl.Tag

        ADB타겟파일 = ""

        If Not File.Exists(ADB원본파일) Then
            MsgBox("원본 ADB파일이 없습니다.")
            Exit Sub
        End If

        셋_ADB_KILL()

        For i = 0 To 8
            ADB타겟Ctrl = 검색그룹.Controls("검색기기_체크_" & i) '타켓 선택

            ' Enabled is tested as well as Checked, because 전체선택 also ticks disabled boxes.
            If ADB타겟Ctrl.Enabled And ADB타겟Ctrl.Checked Then

                ADB타겟파일 = ADB타겟Ctrl.Tag

                'ADB 파일 삭제
                Try
                    If File.Exists(ADB타겟파일) Then
                        File.Delete(ADB타겟파일)
                    End If
                Catch ex As Exception
                    ' A failed delete leaves the whole loop, so later targets are skipped and no
                    ' completion message is shown.
                    MsgBox("실행중인 ADB 파일이 있습니다. ADB 강제종류후 다시 시도하세요")
                    Exit Sub
                End Try

                'ADB 파일 복사 
                Try
                    File.Copy(ADB원본파일, ADB타겟파일)

                    ' Targets 2 and 5 also receive the two DLLs. The case-sensitive Replace
                    ' matches their "ADB.exe" suffix, and a failure here, such as an existing DLL,
                    ' is ignored.
                    If (i = 2) Or (i = 5) Then
                        '윈드로이
                        Try
                            File.Copy(My.Application.Info.DirectoryPath & "\ADB\" & "AdbWinApi.dll", ADB타겟파일.Replace("ADB.exe", "AdbWinApi.dll"))
                            File.Copy(My.Application.Info.DirectoryPath & "\ADB\" & "AdbWinUsbApi.dll", ADB타겟파일.Replace("ADB.exe", "AdbWinUsbApi.dll"))
                        Catch ex As Exception

                        End Try
                    End If

                    ' Target 8 also refreshes the ADB2, ADB3 and ADB4 copies in the program's
                    ' folder; each is deleted first because File.Copy does not overwrite.
                    If i = 8 Then
                        '카카오토 ADB
                        If File.Exists(My.Application.Info.DirectoryPath & "\ADB\" & "ADB2.exe") Then
                            File.Delete(My.Application.Info.DirectoryPath & "\ADB\" & "ADB2.exe")
                        End If
                        If File.Exists(My.Application.Info.DirectoryPath & "\ADB\" & "ADB3.exe") Then
                            File.Delete(My.Application.Info.DirectoryPath & "\ADB\" & "ADB3.exe")
                        End If
                        If File.Exists(My.Application.Info.DirectoryPath & "\ADB\" & "ADB4.exe") Then
                            File.Delete(My.Application.Info.DirectoryPath & "\ADB\" & "ADB4.exe")
                        End If

                        File.Copy(ADB원본파일, My.Application.Info.DirectoryPath & "\ADB\" & "ADB2.exe")
                        File.Copy(ADB원본파일, My.Application.Info.DirectoryPath & "\ADB\" & "ADB3.exe")
                        File.Copy(ADB원본파일, My.Application.Info.DirectoryPath & "\ADB\" & "ADB4.exe")
                    End If
                Catch ex As Exception
                    ' A copy error is reported but the loop continues, so the completion message
                    ' still appears.
                    MsgBox(ADB타겟파일 & vbNewLine & "복사 오류")
                End Try

            End If
        Next

        MsgBox("ADB 파일교체 완료") '완료 메세지
    End Sub

    Private Sub 셋_ADB_KILL()
        Dim processlist() As Process
        processlist = Process.GetProcesses()
        Dim proc As Process

        For Each proc In processlist
            ' The six lowercase names cover the exe names this form writes or reads, compared
            ' without extension.
            If proc.ProcessName.ToLower = "adb" Or proc.ProcessName.ToLower = "nox_adb" Or proc.ProcessName.ToLower = "hd-adb" Or proc.ProcessName.ToLower = "adb2" Or proc.ProcessName.ToLower = "adb3" Or proc.ProcessName.ToLower = "adb4" Then
                Try
                    proc.Kill()
                    ' Waits with no timeout so the file lock is gone before deletion; a process
                    ' that cannot be killed is skipped.
                    proc.WaitForExit()
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

    Private Sub 전체선택_버튼_Click(sender As Object, e As EventArgs) Handles 전체선택_버튼.Click
        검색기기_체크_0.Checked = True
        검색기기_체크_1.Checked = True
        검색기기_체크_2.Checked = True
        검색기기_체크_3.Checked = True
        검색기기_체크_4.Checked = True
        검색기기_체크_5.Checked = True
        검색기기_체크_6.Checked = True
        검색기기_체크_7.Checked = True
        검색기기_체크_8.Checked = True
    End Sub
End Class
