' Decides whether the program runs as registered or in a three-day trial. A file named License
' beside the executing assembly counts as a registration when any of its lines equals the key
' built by XOXOXO, and Save_Code replaces that file with one given line. With no match,
' Check_shareware stores a first-run date in the registry and counts the remaining days from it.
Imports Microsoft.Win32
Imports System.IO
Imports System.Reflection


Module MRLicense


    'return -1 when registered
    Public Function Check_shareware() As Integer

        If Check_license() = True Then
            Return -1
        End If

        Dim startDate As Date
        Dim endDate As Date
        Dim days As Integer

        Dim RegKeyU As RegistryKey = Nothing
        Dim regkzys As String = "Software\\Microsoft"

        ' Set value in the registry.
        RegKeyU = Registry.LocalMachine.OpenSubKey(regkzys, True)

        ' The first unregistered run stores today's date under Wizzz, and later runs reuse it, so
        ' the trial clock starts on that first run.
        If RegKeyU.GetValue("Wizzz") Is Nothing Then
            ' Start Date = today
            Dim sdc As Date = Today
            RegKeyU.SetValue("Wizzz", Today)
        End If

        startDate = RegKeyU.GetValue("Wizzz")
        endDate = Today
        days = DateDiff(DateInterval.Day, startDate, endDate)
        ' A start date two days back gives 3 - 2 = 1, and anything older clamps to 0 below, so 0
        ' means expired while -1 means registered.
        days = 3 - days

        If days < 0 Then
            days = 0
        End If

        Return days


    End Function


    Function Check_license() As Boolean

        Dim registration_file As String
        Dim app_path As String
        Dim license_file As StreamReader
        Dim line As String

        app_path = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
        registration_file = Path.Combine(app_path, "License")

        If System.IO.File.Exists(registration_file) = False Then Return False

        license_file = New StreamReader(registration_file)
        Do While license_file.EndOfStream = False

            line = license_file.ReadLine
            If line = XOXOXO() Then license_file.Close() : Return True

        Loop

        license_file.Close()

        Return False
    End Function


    Function XOXOXO() As String
        Dim i As Integer
        Dim Program_Key As String

        Program_Key = ""
        ' i takes 0, 10, 20, 30 and 40, adding three characters on each pass, so the key is always
        ' 15 characters long.
        For i = 0 To 40 Step 10
            Program_Key = Program_Key & Chr(Int(48 + i)) & Chr(Int(52 + i)) & Chr(Int(70 + i))
        Next
        Return Program_Key
    End Function

    Sub Save_Code(ByVal Code1 As String)
        Dim registration_file As String
        Dim app_path As String
        Dim license_file As StreamWriter

        Try


            app_path = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
            registration_file = Path.Combine(app_path, "License")
            If System.IO.File.Exists(registration_file) = True Then System.IO.File.Delete(registration_file)
            license_file = New StreamWriter(registration_file)
            license_file.WriteLine(Code1)
            license_file.Close()

        Catch ex As Exception

        End Try


    End Sub

End Module
