' Shows details of the installed Windows in labels and a logo. prc_Get_OS_Info reads the release
' ID from the registry and the Win32_OperatingSystem WMI instance, then fills the labels and
' stores the build number in osBuild. On load the form runs only prc_Get_WUA_Info and
' prc_Show_Picture, so the logo follows osBuild as set before loading, or the default 0.
Option Compare Text

Imports System.IO
Imports System.Management
Imports Microsoft.Win32

Public Class frm_OS_Info

    ''' <summary>
    ''' Public and read by prc_Show_Picture, but written only by prc_Get_OS_Info.
    ''' </summary>
    Public osBuild As Integer

    Dim osCaption As String
    Dim osVersion As String
    Dim osServicePack As String
    Dim osDirectory As String
    Dim osSerialNumber As String
    Dim osInstallDate As String

    Private Sub frm_OS_Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call prc_Get_WUA_Info()
        Call prc_Show_Picture()
    End Sub

    Public Sub prc_Get_OS_Info()

        Dim reg As RegistryKey
        reg = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion", False)

        Dim winVerId As String = ""
        ' When ReleaseId is absent, winVerId stays empty and no bracketed suffix is added to
        ' osVersion.
        If Not reg.GetValue("ReleaseId") Is Nothing Then
            winVerId = reg.GetValue("ReleaseId").ToString()
        End If
        reg.Close()

        Dim clsMng As New ManagementClass("Win32_OperatingSystem")
        Dim objMco As ManagementObjectCollection = clsMng.GetInstances()
        Dim oInfo As ManagementObject


        For Each oInfo In objMco

            osCaption = CStr(oInfo("Caption"))

            ' The operating system's architecture, not the running process's: a 32-bit process
            ' on a 64-bit Windows still adds 64-bit.
            If Not Environment.Is64BitOperatingSystem Then
                osCaption &= "　（32-bit）"
            Else
                osCaption &= "　（64-bit）"
            End If

            ' The version is split at its last dot, so "10.0.19045" gives osVersion "10.0".
            Dim idx As Integer = oInfo("Version").ToString().LastIndexOf(".")
            osVersion = oInfo("Version").ToString().Substring(0, idx)

            If winVerId <> "" Then osVersion &= "  [" & winVerId & "]"

            Dim len As Integer = oInfo("Version").ToString().Length
            ' The remainder after the dot is the build: with idx 4 and length 10, five characters
            ' from index 5 give 19045.
            osBuild = CInt(oInfo("Version").ToString().Substring(idx + 1, len - idx - 1))

            If oInfo("CSDVersion") = "" OrElse IsDBNull(oInfo("CSDVersion")) Then
                osServicePack = "-"
            Else
                osServicePack = CStr(oInfo("CSDVersion"))
            End If

            osDirectory = CStr(oInfo("WindowsDirectory"))
            osSerialNumber = CStr(oInfo("SerialNumber"))

            ' InstallDate is a DMTF datetime beginning yyyymmdd, so "20230115…" becomes
            ' "2023/01/15".
            osInstallDate = oInfo("InstallDate").ToString().Substring(0, 4) & "/" &
                            oInfo("InstallDate").ToString().Substring(4, 2) & "/" &
                            oInfo("InstallDate").ToString().Substring(6, 2)

            oInfo.Dispose()
        Next


        objMco.Dispose()
        clsMng.Dispose()


        lbl_osCaption.Text = osCaption
        lbl_osVersion.Text = osVersion
        lbl_osBuild.Text = osBuild.ToString()
        lbl_osServicePack.Text = osServicePack
        lbl_osInstallDate.Text = osInstallDate
        lbl_osDirectory.Text = osDirectory
        lbl_osSerialNumber.Text = osSerialNumber
    End Sub

    Private Sub prc_Get_WUA_Info()

        ' Cleared first so both labels stay blank when the DLL is missing.
        lbl_WUA_FileVersion.Text = ""
        lbl_WUA_Date.Text = ""

        Dim winDir As String
        winDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows)

        Dim wua_FullPath As String
        wua_FullPath = winDir & "\System32\wuaueng.dll"

        If File.Exists(wua_FullPath) Then

            Dim fv As FileVersionInfo
            fv = FileVersionInfo.GetVersionInfo(wua_FullPath)

            grp_wuaueng_dll.Text = fv.FileDescription

            lbl_WUA_FileVersion.Text = fv.FileVersion


            Dim pos As Integer
            ' Cuts a parenthesised suffix and the character before it, so "a.b (x)" becomes "a.b";
            ' pos > 0 skips the -1 returned when there is no "(".
            pos = lbl_WUA_FileVersion.Text.IndexOf("(")

            If pos > 0 Then
                lbl_WUA_FileVersion.Text = lbl_WUA_FileVersion.Text.Substring(0, (pos - 1))
            End If

            lbl_WUA_Date.Text = Format(File.GetLastWriteTime(wua_FullPath), "yyyy/MM/dd HH:mm")


        End If
    End Sub


    Private Sub prc_Show_Picture()
        pct_WinLogo.BackgroundImageLayout = ImageLayout.Zoom

        ' The first matching case wins, so 7601 takes the second branch; builds 19046 to 21999
        ' match no case and leave the image unset.
        Select Case osBuild
            Case Is <= 6002
                pct_WinLogo.BackgroundImage = My.Resources.pct_Win7

            Case Is <= 7601
                pct_WinLogo.BackgroundImage = My.Resources.pct_Win7

            Case Is <= 9600
                pct_WinLogo.BackgroundImage = My.Resources.pct_Win81

            Case Is <= 19045
                pct_WinLogo.BackgroundImage = My.Resources.pct_Win10

            Case Is >= 22000
                pct_WinLogo.BackgroundImage = My.Resources.pct_Win11

        End Select
    End Sub

End Class
