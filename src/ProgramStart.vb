''' <summary>
''' A startup dialog records the user's yes or no answer in the shared flags JaClicked and
''' NeinClicked, which Load resets so callers read them after the form closes. Load also shows the
''' update list version and saves both text boxes' text, which their handlers then guard.
''' </summary>
Public Class ProgramStart
    ''' <summary>
    ''' Holds the load-time text of TextBox1 and TextBox2; while an entry is non-empty, that box is
    ''' kept at this text.
    ''' </summary>
    Public SaveText(1) As String

    Private Sub YES_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YES_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        JaClicked = True
        NeinClicked = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' DialogResult is not set here, so a modal ShowDialog caller gets Cancel on close.
    ''' </summary>
    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NO_Button.Click
        JaClicked = False
        NeinClicked = True
        Me.Close()
    End Sub

    Private Sub Linklabel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        System.Diagnostics.Process.Start(MelnetiaMediaFire)
    End Sub

    Private Sub ProgramStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateListVersion.Text = Melnetia_Update_List_version
        JaClicked = False
        NeinClicked = False
        SaveText(0) = TextBox1.Text
        SaveText(1) = TextBox2.Text
        YES_Button.Focus()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If SaveText(0) <> "" Then
            TextBox1.Text = SaveText(0)
        End If
    End Sub
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If SaveText(0) <> "" Then
            ' Blanking raises TextChanged, which puts the saved text straight back, so the box
            ' ends up holding its load-time text.
            TextBox1.Text = ""
        End If
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If SaveText(1) <> "" Then
            TextBox2.Text = SaveText(1)
        End If
    End Sub
    Private Sub TextBox2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        If SaveText(1) <> "" Then
            TextBox2.Text = ""
        End If
    End Sub
End Class
