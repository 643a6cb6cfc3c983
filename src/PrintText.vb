''' <summary>
''' Shows a rich-text string that the caller passes to the constructor, keeping it in thisText so
''' btnReset_Click can restore the box to that text with printFont after edits. Context-menu
''' handlers let the user restyle only the current selection in rtbText: its font, its alignment,
''' and its bullets. Every change is made in place on rtbText.
''' </summary>
Public Class PrintText

    Friend thisText As String

    Friend Sub New(ByVal s As String)

        thisText = s

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        rtbText.Font = printFont
        ' Assigning Rtf replaces the whole content and drops every menu edit, and thisText must be
        ' valid RTF or the RichTextBox setter throws.
        rtbText.Rtf = thisText
    End Sub

    Private Sub cmnuChangeFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuChangeFont.Click
        Dim ff As New FontDialog
        ' SelectionFont is Nothing when the selection mixes fonts, so the dialog then opens on its
        ' own default font.
        ff.Font = rtbText.SelectionFont
        If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbText.SelectionFont = ff.Font
        End If
    End Sub

    Private Sub cmnuCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuCenter.Click
        rtbText.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub cmnuLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLeft.Click
        rtbText.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub cmnuRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuRight.Click
        rtbText.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub cmnuBulletsOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBulletsOn.Click
        rtbText.SelectionBullet = True
        rtbText.BulletIndent = 30
    End Sub

    Private Sub cmnuBulletsOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBulletsOff.Click
        rtbText.SelectionBullet = False
    End Sub
End Class
