' Changes the desktop wallpaper and stores the program's settings in the current user's registry.
' SetWallpaper downloads an image from a URI, saves it as a bitmap in the temp folder, and writes
' the layout values under Control Panel\Desktop. It then asks Windows to apply the file. The
' default Item property reads and writes named strings under a per-user key, AutoRun adds or
' removes a logon Run entry, and the origin properties read and write the wallpaper offsets.
' Several accessors share the ObjRK field, and each one opens and closes it within a single call.
Imports Microsoft.Win32
Imports System.Net

Module Options

    Class Wallpaper

        ' Constants 
        Private Const SPI_SETDESKWALLPAPER As Short = 20
        Private Const SPIF_UPDATEINIFILE As Short = &H1
        Private Const SPIF_SENDWININICHANGE As Short = &H2


        ' API Declaration
        Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

        Enum Style
            Tiled
            Centered
            Stretched
        End Enum

        ' Declarations
        Dim ObjRK As RegistryKey
        ''' <summary>
        ''' Subkey under HKEY_CURRENT_USER where the Item property keeps its named values.
        ''' </summary>
        Dim STRegLocation As String = "Software\Quanoren\WinXP Manager\Wallpaper Changer"

        ''' <summary>
        ''' Returns True only after the download, the save, the registry writes and the system call
        ''' all run without an exception; a failed download or a missing key gives False.
        ''' </summary>
        Function SetWallpaper(ByVal uri As Uri, ByVal style As Style) As Boolean
            ' Declarations
            Try
                Dim WebClient As New WebClient
                Dim Stream As System.IO.Stream = WebClient.OpenRead(uri.ToString)
                Dim Image As Drawing.Image = Drawing.Image.FromStream(Stream)
                Dim Path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(),
                    "wallpaper.bmp")
                ' This local variable hides the shared field, so SetWallpaper leaves the key used
                ' by the properties alone.
                Dim ObjRK As RegistryKey
                Image.Save(Path, System.Drawing.Imaging.ImageFormat.Bmp)
                Image.Dispose()
                Stream.Close()
                WebClient.Dispose()

                ObjRK = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)

                ' Stretched writes 2/0, Centered 1/0 and Tiled 1/1 as
                ' WallpaperStyle/TileWallpaper; any other value leaves both registry entries as
                ' they were.
                If style = Options.Wallpaper.Style.Stretched Then
                    ObjRK.SetValue("WallpaperStyle", "2")
                    ObjRK.SetValue("TileWallpaper", "0")
                ElseIf style = Options.Wallpaper.Style.Centered Then
                    ObjRK.SetValue("WallpaperStyle", "1")
                    ObjRK.SetValue("TileWallpaper", "0")
                ElseIf style = Options.Wallpaper.Style.Tiled Then
                    ObjRK.SetValue("WallpaperStyle", "1")
                    ObjRK.SetValue("TileWallpaper", "1")
                End If
                ObjRK.Close()
                ' The style values are written first so Windows reads them when this call applies
                ' the new bitmap; the ANSI alias passes the path as an ANSI string.
                SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, Path, SPIF_SENDWININICHANGE Or SPIF_UPDATEINIFILE)

                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Get returns an empty string when the key or value is absent, because the null key throws
        ''' and the error is caught. Set creates the key on first use and then writes the value as a
        ''' string.
        ''' </summary>
        Default Property Item(ByVal valueName As String) As String
            Get
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey(STRegLocation)
                    Item = ObjRK.GetValue(valueName, "")
                    ObjRK.Close()
                    Return Item
                Catch

                End Try
                Return ""
            End Get
            Set(ByVal value As String)
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey(STRegLocation, True)
                Catch

                End Try
                If ObjRK Is Nothing Then
                    Registry.CurrentUser.CreateSubKey(STRegLocation)
                    ObjRK = Registry.CurrentUser.OpenSubKey(STRegLocation, True)
                End If
                ObjRK.SetValue(valueName, value)
                ObjRK.Close()
            End Set
        End Property
        ''' <summary>
        ''' Reports True only when the Run entry named Wallpaper exists and is not empty; any
        ''' registry error reads as False.
        ''' </summary>
        Property AutoRun As Boolean
            Get
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    Dim run As String = ObjRK.GetValue("Wallpaper", "")
                    ObjRK.Close()
                    If run <> "" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                    If value = True Then
                        ' Quotes around the executable path keep paths with spaces intact, and
                        ' /auto is passed to the program when it starts at logon.
                        ObjRK.SetValue("Wallpaper", """" & Application.ExecutablePath & """" & " /auto")
                    Else
                        ' The False argument lets the removal succeed even when there is no entry.
                        ObjRK.DeleteValue("Wallpaper", False)
                    End If
                    ObjRK.Close()
                Catch ex As Exception

                End Try

            End Set
        End Property
        ''' <summary>
        ''' Reads the desktop's horizontal wallpaper offset and gives 0 when the value is missing or
        ''' an error is caught; the Y property below works the same way.
        ''' </summary>
        Property WallpaperOriginX As Short
            Get
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                    WallpaperOriginX = CShort(ObjRK.GetValue("WallpaperOriginX", 0))
                    ObjRK.Close()
                Catch ex As Exception

                End Try
            End Get
            Set(ByVal value As Short)
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                    ObjRK.SetValue("WallpaperOriginX", value)
                    ObjRK.Close()
                Catch ex As Exception

                End Try
            End Set
        End Property
        Property WallpaperOriginY As Short
            Get
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                    WallpaperOriginY = CShort(ObjRK.GetValue("WallpaperOriginY", 0))
                    ObjRK.Close()
                Catch ex As Exception

                End Try
            End Get
            Set(ByVal value As Short)
                Try
                    ObjRK = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                    ObjRK.SetValue("WallpaperOriginY", value)
                    ObjRK.Close()
                Catch ex As Exception

                End Try
            End Set
        End Property
        Sub RefreshRegistry()
            Registry.CurrentUser.Close()
        End Sub
        Sub WriteFileList(ByVal ListViewName As ListView)
            Try
                Dim I As Short
                ' CreateText replaces any existing wallpaperlist.txt next to the executable, and
                ' the loop writes each list item's text on its own line.
                Dim StreamWriter As System.IO.StreamWriter = System.IO.File.CreateText(Application.StartupPath & "\wallpaperlist.txt")
                For I = 0 To ListViewName.Items.Count - 1
                    StreamWriter.WriteLine(ListViewName.Items(I).Text)
                Next
                StreamWriter.Close()
            Catch ex As Exception

            End Try
        End Sub
    End Class

End Module
