Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit
Imports ADB_TOOL

''' <summary>
''' 실제 폼(ADB_메인)을 프로그램처럼 띄우고 버튼으로 작업을 돌린다. 레지스트리는 시험 폴더의 Mono
''' 레지스트리(MONO_REGISTRY_PATH), 에뮬 설치와 ADB 폴더는 데비안 adb(/usr/bin/adb)의 복사본이다.
''' </summary>
Public Class ADB_메인_시험
    Implements IDisposable

    Private Shared ReadOnly 실행폴더 As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly 설치폴더 As String = Path.Combine(실행폴더, "시험설치")
    Private Shared ReadOnly 원본폴더 As String = Path.Combine(실행폴더, "ADB")
    Private Const 데비안_ADB As String = "/usr/bin/adb"
    Private Const 버전글 As String = "Android Debug Bridge version"

    Private 폼 As ADB_메인
    Private ReadOnly 대화 As New List(Of String)
    Private ReadOnly 응답기 As New Timer With {.Interval = 100}
    Private 응답 As DialogResult
    Private ADB서버 As Process

    Shared Sub New()
        ' The variable is set in the shared constructor so that it is in place before any instance
        ' touches Registry, which keeps every HKEY_LOCAL_MACHINE read and write inside a folder
        ' under the test output.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(실행폴더, "시험레지스트리"))
    End Sub

    Public Sub New()
        ' Each test starts with no emulator keys, and passing False means a missing SOFTWARE key
        ' does not throw.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE", False)
        ' The module array outlives each form, and 겟_기기 keeps an entry when its lookup throws, so
        ' a path left over from an earlier test would otherwise enable a checkbox.
        Array.Clear(검색기기목록.가상에뮬_디렉토리, 0, 9)
        For Each 폴더 In {설치폴더, 원본폴더}
            If Directory.Exists(폴더) Then Directory.Delete(폴더, True)
        Next
        Directory.CreateDirectory(원본폴더)
        ' These copies of the Debian adb are the radio sources, and ADB.exe is the bundled target
        ' for index 8; the tests expect 녹스_Adb.exe behind 타입_옵션_3 and KO_Adb.exe behind 타입_옵션_5.
        For Each 파일 In {"지니_Adb30.exe", "지니_Adb31.exe", "윈드_Adb.exe", "녹스_Adb.exe", "미뉴_Adb.exe", "KO_Adb.exe", "ADB.exe"}
            File.Copy(데비안_ADB, Path.Combine(원본폴더, 파일))
        Next
        ' Empty DLLs are enough, because the Windroy step only copies them and never loads them.
        File.WriteAllText(Path.Combine(원본폴더, "AdbWinApi.dll"), "")
        File.WriteAllText(Path.Combine(원본폴더, "AdbWinUsbApi.dll"), "")
        AddHandler 응답기.Tick, AddressOf 대화_응답
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        응답기.Dispose()
        If 폼 IsNot Nothing Then 폼.Dispose()
        If ADB서버 IsNot Nothing AndAlso Not ADB서버.HasExited Then ADB서버.Kill()
    End Sub

    ' 에뮬 설치기처럼 InstallDir 을 쓰고, adb파일이 있으면 데비안 adb 를 그 이름으로 둔다.
    Private Function 등록(키 As String, 폴더 As String, adb파일 As String) As String
        ' The form appends its own suffix to InstallDir, so the folder is passed with or without a
        ' trailing slash; for example "BlueStacks/" plus "HD-ADB.exe" gives
        ' 설치폴더/BlueStacks/HD-ADB.exe.
        Dim 설치경로 As String = 설치폴더 & "/" & 폴더
        Using 키값 = Registry.LocalMachine.CreateSubKey(키)
            키값.SetValue("InstallDir", 설치경로)
        End Using
        If adb파일 IsNot Nothing Then
            Directory.CreateDirectory(Path.GetDirectoryName(설치경로 & adb파일))
            File.Copy(데비안_ADB, 설치경로 & adb파일)
        End If
        ' The returned path is meant to equal the Tag the form builds for that index.
        Return 설치경로 & adb파일
    End Function

    ''' <summary>
    ''' Show raises Load, which runs both scans, so tooltips and enabled states are ready once this
    ''' returns.
    ''' </summary>
    Private Sub 열기()
        폼 = New ADB_메인
        폼.Show()
    End Sub

    Private Function 체크(번호 As Integer) As CheckBox
        Return 폼.검색그룹.Controls("검색기기_체크_" & 번호)
    End Function

    ' MsgBox 는 모달 창이다. 클릭 전에 켠 타이머가 새 창의 글을 적고 응답으로 닫는다.
    Private Sub 누르기(버튼 As Button, 답 As DialogResult)
        응답 = 답
        응답기.Start()
        버튼.PerformClick()
        응답기.Stop()
    End Sub

    ''' <summary>
    ''' The timer ticks on the UI thread while the modal box pumps messages; any other open form
    ''' without a result is taken as the box, and its text is read from a non-public field before
    ''' setting DialogResult closes it.
    ''' </summary>
    Private Sub 대화_응답(sender As Object, e As EventArgs)
        ' ToList takes a snapshot, because closing a box changes OpenForms during the loop.
        For Each 창 As Form In Application.OpenForms.Cast(Of Form).ToList()
            If 창 IsNot 폼 AndAlso 창.DialogResult = DialogResult.None Then
                대화.Add(창.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(창))
                창.DialogResult = 응답
            End If
        Next
    End Sub

    Private Sub 서버_시작(adb파일 As String)
        ' Port 15037 with nodaemon keeps this server apart from any default adb server, and it
        ' runs as this very process, so the test can see whether the replace step stopped it.
        ADB서버 = Process.Start(New ProcessStartInfo(adb파일, "-P 15037 nodaemon server") With {.UseShellExecute = False})
        ' The half-second wait lets a bad binary or a busy port fail before the assert checks that
        ' the server is running.
        Threading.Thread.Sleep(500)
        Assert.False(ADB서버.HasExited)
    End Sub

    <Fact>
    Public Sub 시작하면_창이_열리고_등록없는_에뮬은_꺼진다()
        열기()

        Assert.Equal("ADB관리", 폼.Text)
        Assert.True(폼.검색그룹.Visible And 폼.ADB그룹.Visible)
        For i = 0 To 7
            ' With no keys the lookup throws and the entry stays Nothing, which VB compares equal
            ' to "", so the checkbox is disabled.
            Assert.False(체크(i).Enabled)
        Next
        Assert.True(폼.검색기기_체크_8.Enabled)
        Assert.False(폼.윈드_삭제버튼.Enabled)
    End Sub

    <Fact>
    Public Sub 기기검색은_등록된_에뮬을_찾고_경로_버전_크기를_툴팁에_단다()
        Dim 지니 As String = 등록("SOFTWARE\Genymobile\Genymotion", "Genymotion", "\tools\adb.exe")
        등록("SOFTWARE\BlueStacks", "BlueStacks/", Nothing)
        열기()

        Assert.True(폼.검색기기_체크_0.Enabled)
        Assert.True(폼.검색기기_체크_1.Enabled)
        Assert.Equal(지니, 폼.검색기기_체크_0.Tag)
        ' A registry key alone enables the checkbox even though no HD-ADB.exe exists.
        Assert.Equal(설치폴더 & "/BlueStacks/HD-ADB.exe", 폼.검색기기_체크_1.Tag)
        Dim 팁 As String = 폼.툴팁.GetToolTip(폼.검색기기_체크_0)
        Assert.StartsWith(지니 & vbNewLine & 버전글, 팁)
        Assert.EndsWith(New FileInfo(지니).Length \ 1024 & "KB", 팁)
        ' The missing file cannot start, and its size reads as "0", so the tooltip is the path
        ' plus "파일없음" with no KB part.
        Assert.Equal(폼.검색기기_체크_1.Tag & vbNewLine & "파일없음", 폼.툴팁.GetToolTip(폼.검색기기_체크_1))
        Assert.Contains(버전글, 폼.툴팁.GetToolTip(폼.검색기기_체크_8))
        Assert.False(폼.윈드_삭제버튼.Enabled)

        ' 시작 뒤에 설치된 에뮬은 기기 검색으로 찾는다.
        등록("SOFTWARE\Windroy", "Windroy/", "ADB.exe")
        폼.기기_검색_버튼.PerformClick()

        Assert.True(폼.검색기기_체크_2.Enabled)
        Assert.True(폼.윈드_삭제버튼.Enabled)
    End Sub

    <Fact>
    Public Sub 원본_라디오마다_버전과_크기_툴팁이_달린다()
        ' With its source removed, only the last radio shows "파일없음".
        File.Delete(Path.Combine(원본폴더, "KO_Adb.exe"))
        열기()

        For i = 0 To 4
            Dim 팁 As String = 폼.툴팁.GetToolTip(폼.ADB그룹.Controls("타입_옵션_" & i))
            Assert.StartsWith(버전글, 팁)
            Assert.EndsWith("KB", 팁)
        Next
        Assert.Equal("파일없음", 폼.툴팁.GetToolTip(폼.타입_옵션_5))
        Assert.True(폼.타입_옵션_1.Checked)
        Assert.Equal("타입_옵션_1", 폼.ADB그룹.Tag)
    End Sub

    <Fact>
    Public Sub 전체체크는_아홉_개를_모두_체크한다()
        열기()
        폼.전체선택_버튼.PerformClick()

        ' The nine checkboxes are checked here even though only index 8 is enabled, and
        ' replacement skips disabled ones anyway.
        For i = 0 To 8
            Assert.True(체크(i).Checked)
        Next
    End Sub

    <Fact>
    Public Sub 교체는_체크된_ADB를_고른_원본으로_바꾸고_adb를_멈춘다()
        Dim 원본 As String = Path.Combine(원본폴더, "녹스_Adb.exe")
        ' 고른 원본은 다른 adb 와 바이트가 달라야 교체가 보인다.
        File.AppendAllText(원본, "녹스")
        ' Genymotion has no tools folder, so its copy fails alone and the loop carries on.
        Dim 지니 As String = 등록("SOFTWARE\Genymobile\Genymotion", "Genymotion", Nothing)
        Dim 블루 As String = 등록("SOFTWARE\BlueStacks", "BlueStacks/", Nothing) & "HD-ADB.exe"
        Directory.CreateDirectory(설치폴더 & "/BlueStacks")
        File.WriteAllText(블루, "실행 안 되는 옛 adb")
        Dim 윈드 As String = 등록("SOFTWARE\Windroy", "Windroy/", "ADB.exe")
        Dim 녹스 As String = 등록("SOFTWARE\Nox", "Nox/", "NOX_ADB.exe")
        서버_시작(윈드)
        열기()
        폼.타입_옵션_3.Checked = True
        For Each 번호 In {0, 1, 2, 8}
            체크(번호).Checked = True
        Next

        누르기(폼.교체_버튼, DialogResult.Yes)

        ' 지니모션은 tools 폴더가 없어 복사 오류를 알리고, 나머지는 이어서 바뀐다.
        Assert.Equal({"선택된 ADB 파일을 교체하시겠습니까?", 지니 & "\tools\adb.exe" & vbNewLine & "복사 오류", "ADB 파일교체 완료"}, 대화)
        Dim 원본내용 As Byte() = File.ReadAllBytes(원본)
        ' Index 8 also refreshes ADB2 to ADB4 from the chosen source.
        For Each 타겟 In {블루, 윈드, 원본폴더 & "/ADB.exe", 원본폴더 & "/ADB2.exe", 원본폴더 & "/ADB3.exe", 원본폴더 & "/ADB4.exe"}
            Assert.Equal(원본내용, File.ReadAllBytes(타겟))
        Next
        Assert.True(File.Exists(설치폴더 & "/Windroy/AdbWinApi.dll") And File.Exists(설치폴더 & "/Windroy/AdbWinUsbApi.dll"))
        Assert.Equal(File.ReadAllBytes(데비안_ADB), File.ReadAllBytes(녹스))
        ' The server ends only if the kill step ran before the delete.
        Assert.True(ADB서버.WaitForExit(5000))
        ' 교체 뒤 다시 검색해 툴팁이 새 파일의 버전을 보인다.
        Assert.StartsWith(블루 & vbNewLine & 버전글, 폼.툴팁.GetToolTip(폼.검색기기_체크_1))
    End Sub

    <Fact>
    Public Sub 교체를_거절하거나_원본이_없으면_아무것도_바뀌지_않는다()
        Dim 블루 As String = 등록("SOFTWARE\BlueStacks", "BlueStacks/", "HD-ADB.exe")
        서버_시작(블루)
        ' 원본이 타겟과 달라야 바뀌지 않은 것이 보인다.
        File.AppendAllText(Path.Combine(원본폴더, "지니_Adb31.exe"), "31")
        열기()
        폼.검색기기_체크_1.Checked = True

        누르기(폼.교체_버튼, DialogResult.No)
        ' After the No answer, removing the source makes the Yes path stop at the existence check,
        ' before any process is killed.
        File.Delete(Path.Combine(원본폴더, "지니_Adb31.exe"))
        누르기(폼.교체_버튼, DialogResult.Yes)

        Assert.Equal({"선택된 ADB 파일을 교체하시겠습니까?", "선택된 ADB 파일을 교체하시겠습니까?", "원본 ADB파일이 없습니다."}, 대화)
        Assert.Equal(File.ReadAllBytes(데비안_ADB), File.ReadAllBytes(블루))
        ' The server still runs, since neither attempt reached the kill step.
        Assert.False(ADB서버.HasExited)
    End Sub

    <Fact>
    Public Sub 삭제는_예일_때만_윈드로이_ADB를_지우고_다시_검색한다()
        Dim 윈드 As String = 등록("SOFTWARE\Windroy", "Windroy/", "ADB.exe")
        열기()

        누르기(폼.윈드_삭제버튼, DialogResult.No)
        Assert.True(File.Exists(윈드))

        누르기(폼.윈드_삭제버튼, DialogResult.Yes)
        Assert.False(File.Exists(윈드))
        ' The re-scan still finds the registry key, so the checkbox stays enabled while its
        ' tooltip shows the missing file.
        Assert.Equal(윈드 & vbNewLine & "파일없음", 폼.툴팁.GetToolTip(폼.검색기기_체크_2))
        ' Only the two confirm prompts appear, which means the delete raised no error.
        Assert.Equal(2, 대화.Count)
    End Sub
End Class
