Imports System.Globalization
Imports System.Management

Public Class frmLogin
    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        KoreUserEmail = txtUserEmail.Text
        ' Country name, a space and the two-letter code, e.g. "Israel IL"; the tests pick CPA ads
        ' by its last two letters.
        Eretz = RegionInfo.CurrentRegion.EnglishName & " " & RegionInfo.CurrentRegion.TwoLetterISORegionName
        Try
            ' WMI path for the system drive, e.g. win32_logicaldisk.deviceid="C:"; any failure
            ' below leaves the serial empty.
            Dim Disk As New ManagementObject("win32_logicaldisk.deviceid=""" & Environment.GetEnvironmentVariable("SystemDrive") & """")
            Disk.Get()
            HdSn = Disk("VolumeSerialNumber").ToString()
        Catch ex As Exception
            HdSn = ""
        End Try
        frmMain.Show()
    End Sub
End Class
