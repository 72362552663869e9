' Builds a panel of image thumbnails as square toggle buttons, one per image file, and keeps them
' laid out in rows. GetFileThumb places each new button at a running Left/Top position kept in the
' Thumb instance, wrapping to a new row near the panel's right edge. The button stores its index
' in Tag and its file path in Name. Both event handlers record the button in the shared CurrentRB;
' a mouse-up also passes the index to the main form. PanelResize reflows the existing buttons when
' the panel's size changes. objFrmMain must be assigned before GetFileThumb runs, because it
' supplies the context menu.
Imports System.Drawing
Imports System.Text.RegularExpressions

Module Module1
    ''' <summary>
    ''' Holds the button that last raised MouseUp or CheckedChanged, for use by other code such as
    ''' the context menu.
    ''' </summary>
    Public CurrentRB As RadioButton
    Public objThumb As Thumb
    Public blnShowImport As Boolean = True
    Public Class Thumb
        Public Shared objFrmMain As frmMain
        Private ThumbnailPadding As Integer = 5 ' Espace autour de chaque miniature
        Private ThumbWidth As Integer = 90 'Largeur des miniatures
        Private ThumbHeight As Integer = 120 'Longueur des miniatures
        Dim RB As RadioButton
        Dim Img As Image
        ''' <summary>
        ''' Placement cursor for the next button, carried between GetFileThumb calls; only the row
        ''' wrap resets Left, so a fresh Thumb is needed to start again at the top-left corner.
        ''' </summary>
        Dim Left As Integer = ThumbnailPadding
        Dim Top As Integer = ThumbnailPadding
        Sub GetFileThumb(ByVal FileName As String, ByVal PanelName As Panel, ByVal ToolTipName As ToolTip, ByVal index As Integer)
            Img = Drawing.Image.FromFile(FileName)


            ' Wraps once the cursor passes the panel width minus padding and ThumbWidth; with a
            ' 400 px panel the limit is 305, so buttons sit at Left 5, 79, 153, 227 and 301, and
            ' the next one starts a new row.
            If Left >= PanelName.Width - ThumbnailPadding - ThumbWidth Then
                Left = ThumbnailPadding
                Top += 80
            End If

            RB = New RadioButton
            With RB
                ' Name keeps the full path and Tag the caller's index, which RB_MouseUp later
                ' passes to the main form.
                .Name = FileName
                .Left = Left
                .Top = Top
                .Width = 64
                .Height = 64
                .Image = CalculateThumbnailSize(Img, RB.Width, RB.Height)
                .Visible = True
                .Tag = index
                .Appearance = Appearance.Button
            End With
            ' The button keeps its own small copy; the full-size image is released.
            Img.Dispose()

            ToolTipName.SetToolTip(RB, FileName)
            PanelName.Controls.Add(RB)

            AddHandler RB.MouseUp, AddressOf RB_MouseUp
            AddHandler RB.CheckedChanged, AddressOf RB_CheckedChanged

            ' objFrmMain is Shared, so every Thumb instance uses the same form's right-click menu.
            RB.ContextMenuStrip = objFrmMain.CMSRightClick

            Left += 64 + 10
        End Sub
        ''' <summary>
        ''' Scales along the side that overflows most and keeps the aspect ratio; 640x480 into 64x64
        ''' gives 640/64 = 10 &gt; 7.5, so Width = 64 and Height = 64 / 1.333 = 48. Returns Nothing
        ''' for a null image or when an error is caught.
        ''' </summary>
        Private Function CalculateThumbnailSize(ByRef Img As Image, ByVal MaxWidth As Integer, ByVal MaxHeight As Integer) As Image
            Try
                If Img Is Nothing Then Return Nothing
                Dim Ratio As Single
                Dim Height As Integer
                Dim Width As Integer
                If (Img.Width / MaxWidth) > (Img.Height / MaxHeight) Then
                    Ratio = Img.Width / Img.Height
                    Width = CInt(Img.Width / (Img.Width / MaxWidth))
                    Height = CInt(Width / Ratio)
                Else
                    Ratio = Img.Height / Img.Width
                    Height = CInt(Img.Height / (Img.Height / MaxHeight))
                    Width = CInt(Height / Ratio)
                End If

                Return Img.GetThumbnailImage(Width, Height, Nothing, IntPtr.Zero)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Reads the index stored in Tag and passes it to the main form; any error is ignored.
        ''' </summary>
        Private Sub RB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                CurrentRB = sender
                objFrmMain.ThumbClickTag(CShort(sender.tag))
            Catch ex As Exception
            End Try

        End Sub
        ''' <summary>
        ''' Radio buttons in one panel exclude each other, so checking one also unchecks the
        ''' previous one; the highlight color follows whichever button is checked.
        ''' </summary>
        Private Sub RB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            Try
                CurrentRB = sender
                If CurrentRB.Checked = True Then
                    CurrentRB.BackColor = SystemColors.Highlight
                Else
                    CurrentRB.BackColor = SystemColors.Control
                End If
            Catch ex As Exception

            End Try


        End Sub
        ''' <summary>
        ''' Re-places buttons in collection order and wraps when the previous button, the current
        ''' one and the padding no longer fit; with a 200 px panel and 64 px buttons, button 2 sits
        ''' at Left 74 and button 3 wraps to Left 5, Top 74.
        ''' </summary>
        Sub PanelResize(ByVal PanelName As Panel)
            Dim RBControl As System.Windows.Forms.Control.ControlCollection = PanelName.Controls
            Dim RBCount As Integer = RBControl.Count

            'Exit if we have no control in the group; 
            If RBCount = 0 Then Exit Sub

            'Exit if the window is too narrow ot inside an acceptable minimum length;  
            If PanelName.Width < ThumbnailPadding + ThumbWidth Then Exit Sub
            ' The height check also uses ThumbWidth, so the panel must be at least 95 px tall.
            If PanelName.Height < ThumbnailPadding + ThumbWidth Then Exit Sub

            RBControl(0).Top = ThumbnailPadding
            RBControl(0).Left = ThumbnailPadding

            Dim i As Integer

            For i = 1 To RBCount - 1

                If PanelName.Width < RBControl(i - 1).Left + _
                        RBControl(i - 1).Width + _
                        RBControl(i).Width + _
                        ThumbnailPadding Then

                    RBControl(i).Left = ThumbnailPadding
                    RBControl(i).Top = RBControl(i - 1).Top + _
                        ThumbnailPadding + RBControl(i - 1).Height

                Else
                    RBControl(i).Top = RBControl(i - 1).Top
                    RBControl(i).Left = RBControl(i - 1).Left + _
                        RBControl(i - 1).Width + ThumbnailPadding
                End If

            Next
        End Sub
    End Class
End Module
