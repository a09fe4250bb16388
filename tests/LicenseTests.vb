Imports Microsoft.Win32

Public Class LicenseTests
    Implements IDisposable

    ''' <summary>
    ''' The license file lives beside the program's assembly.
    ''' </summary>
    Private ReadOnly licenseFile As String = Path.Combine(Path.GetDirectoryName(GetType(MRMain).Assembly.Location), "License")

    ''' <summary>
    ''' The file is deleted before and after each test, so a typed code never carries into another
    ''' test.
    ''' </summary>
    Public Sub New()
        File.Delete(licenseFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(licenseFile)
    End Sub

    <Fact>
    Public Sub Trial_stores_the_first_day_and_counts_three_days_down_to_zero()
        ' Only ever the throwaway registry that the test command sets up, never the machine's trial.
        Assert.False(String.IsNullOrEmpty(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")))
        Using key = Registry.LocalMachine.OpenSubKey("Software\\Microsoft", True)
            ' Passing False means a missing value raises no error.
            key.DeleteValue("Wizzz", False)
            ' The first check stores today's date and reports three days.
            Assert.Equal(3, MRLicense.Check_shareware())
            Assert.Equal(Today, CDate(key.GetValue("Wizzz")))
            key.SetValue("Wizzz", Today.AddDays(-2))
            ' Two days after that date one day is left, and past three days the count stops at 0.
            Assert.Equal(1, MRLicense.Check_shareware())
            key.SetValue("Wizzz", Today.AddDays(-4))
            Assert.Equal(0, MRLicense.Check_shareware())
        End Using
    End Sub

    <Fact>
    Public Sub Registration_dialog_saves_the_typed_code_a_wrong_one_does_not_activate_and_Ok_closes()
        Using dialog As New MRLicense_Frm
            dialog.Show()
            dialog.t_code.Text = "not the key"
            ' Typing a code writes it to the file straight away, as a single line.
            Assert.Equal({"not the key"}, File.ReadAllLines(licenseFile))
            ' A wrong code must not make the check return -1.
            Assert.NotEqual(-1, MRLicense.Check_shareware())
            dialog.M_Ok.PerformClick()
            Assert.False(dialog.Visible)
        End Using
    End Sub
End Class
