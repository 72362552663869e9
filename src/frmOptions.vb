' Edits the wallpaper settings held by a Wallpaper options object. Load reads the stored values
' into the controls and turns the stored English keys into Chinese display labels. OK turns the
' labels back into keys and writes every setting. Default resets only the controls, so nothing is
' saved unless OK follows. Cancel closes without writing anything.
Partial Public Class frmOptions
    Dim objWallpaper As New WallpaperChanger.Options.Wallpaper

    Public Sub New()
        InitializeComponent()
        ' btnOK is wired here rather than with Handles, so adding Handles as well would make the
        ' handler run twice per click.
        AddHandler btnOK.Click, AddressOf btnOK_Click
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case objWallpaper("WallpaperType")
            Case "Centered"
                cboType.Text = "居中"
            Case "Tiled"
                cboType.Text = "平铺"
            Case "Stretched"
                cboType.Text = "拉伸"
            ' A missing or unknown stored type shows as stretched, the same value Default uses.
            Case Else
                cboType.Text = "拉伸"
        End Select
        Select Case objWallpaper.Item("WallpaperChange")
            Case "In-order"
                cboOrder.Text = "顺序更换"
            Case "Random"
                cboOrder.Text = "随机更换"
            Case Else
                cboOrder.Text = "顺序更换"
        End Select
        chkAutoRun.Checked = objWallpaper.AutoRun
        ' If the stored interval is not numeric or falls outside the control's range, the
        ' exception is swallowed and the designer's value stays.
        Try
            numInterval.Value = CDec(objWallpaper.Item("Interval"))
        Catch ex As Exception
        End Try
        txtPosX.Text = objWallpaper.WallpaperOriginX
        txtPosY.Text = objWallpaper.WallpaperOriginY
    End Sub

    ''' <summary>
    ''' Stores every setting, the mirror of frmOptions_Load, and closes. Val makes a position that
    ''' is not a number 0.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A label that matches no case leaves the stored value unchanged, because there is no Case
        ' Else.
        Select Case cboType.Text
            Case "居中"
                objWallpaper("WallpaperType") = "Centered"
            Case "平铺"
                objWallpaper("WallpaperType") = "Tiled"
            Case "拉伸"
                objWallpaper("WallpaperType") = "Stretched"
        End Select
        Select Case cboOrder.Text
            Case "顺序更换"
                objWallpaper("WallpaperChange") = "In-order"
            Case "随机更换"
                objWallpaper("WallpaperChange") = "Random"
        End Select
        objWallpaper("Interval") = numInterval.Value
        objWallpaper.AutoRun = chkAutoRun.Checked
        objWallpaper.WallpaperOriginX = Val(txtPosX.Text)
        objWallpaper.WallpaperOriginY = Val(txtPosY.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' These values match Load's fallbacks, with an interval of 30 and both positions at 0.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        cboType.Text = "拉伸"
        cboOrder.Text = "顺序更换"
        chkAutoRun.Checked = False
        numInterval.Value = 30
        txtPosX.Text = "0"
        txtPosY.Text = "0"
    End Sub
End Class
