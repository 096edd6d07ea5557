''' <summary>
''' A dialog for choosing a package text file, by typing a path or browsing for it, that reports the
''' choice through the JaClicked and NeinClicked flags on MainProgram. Both flags are cleared on
''' load, and each button sets exactly one of them. The path box keeps its last non-empty value in
''' SaveText(0).
''' </summary>
Public Class Get_FileName
    ''' <summary>
    ''' Only element 0 is used; it holds the fallback path for the FileName box.
    ''' </summary>
    Public SaveText(0 To 1) As String
    Private Sub YES_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        MainProgram.JaClicked = True
        MainProgram.NeinClicked = False
        Me.Close()
    End Sub

    Private Sub No_Button_Click(sender As System.Object, e As System.EventArgs) Handles CANCEL_Button.Click
        MainProgram.JaClicked = False
        MainProgram.NeinClicked = True
        Me.Close()
    End Sub

    Private Sub Linklabel_click(sender As System.Object, e As System.EventArgs) Handles LinkLabel1.Click
        System.Diagnostics.Process.Start(MainProgram.MelnetiaMediaFire)

    End Sub

    Private Sub Get_Packages_FileName_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MainProgram.JaClicked = False
        MainProgram.NeinClicked = False
        UpdateListVersion.Text = MainProgram.Melnetia_Update_List_version
        ' Seeds the fallback with the designer's text, so an emptied box can revert even before
        ' any edit.
        SaveText(0) = FileName.Text
    End Sub

    Private Sub LogoPictureBox_Click(sender As System.Object, e As System.EventArgs) Handles LogoPictureBox.Click

    End Sub


    Private Sub Browse_Button_Click(sender As System.Object, e As System.EventArgs) Handles Browse_Button.Click
        ' Create an instance of the open file dialog box.

        Dim openFD As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()

        ' Set filter options and filter index.
        openFD.Filter = "packages files|*.txt"
        openFD.Title = "select package file"
        openFD.Multiselect = False
        ' Call the ShowDialog method to show the dialog box.
        Dim userClickedOK As System.Windows.Forms.DialogResult = openFD.ShowDialog()

        ' Process input if the user clicked OK.
        If (userClickedOK = System.Windows.Forms.DialogResult.OK) Then
            If openFD.FileName <> "" Then
                FileName.Text = openFD.FileName
            End If
        End If
    End Sub

    Private Sub FileName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileName.Leave
        ' Empty input reverts to the stored path; for example, clearing "a.txt" and tabbing away
        ' restores "a.txt".
        If FileName.Text = "" Then
            FileName.Text = SaveText(0)
        Else
            ' Non-empty text becomes the new fallback, then the box is blanked and refilled with
            ' that same text.
            SaveText(0) = FileName.Text
            FileName.Text = ""
            FileName.Text = SaveText(0)
        End If
    End Sub

End Class
