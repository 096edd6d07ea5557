''' <summary>
''' Dialog that makes the Testlauf label blink, colours it and plays a sound depending on whether
''' its text is the error marker, and records an OK click in JaClicked before closing.
''' </summary>
Public Class DisplayError

    Dim timer1 As New Timer


    Private Sub YES_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK

        JaClicked = True
        ' Stops the blinking before the form closes.
        timer1.Enabled = False
        timer1.Stop()

        Me.Close()
    End Sub

    Private Sub Linklabel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        System.Diagnostics.Process.Start(MelnetiaMediaFire)
    End Sub


    Private Sub DisplayError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyClass.Load

        ' Each 500 ms tick flips Testlauf's visibility, so the label shows and hides once per
        ' second.
        AddHandler timer1.Tick, AddressOf timer1_timer
        timer1.Interval = 500
        timer1.Enabled = False
        timer1.Start()
        timer1.Enabled = True



        If Testlauf.Text = "!!! ERROR !!!" Then
            Label1.ForeColor = Color.Red
            System.Media.SystemSounds.Hand.Play()
        Else
            Label1.ForeColor = Color.Green
            System.Media.SystemSounds.Asterisk.Play()
        End If

        ' Reset on every load, so only an OK click during this showing sets it to True.
        JaClicked = False
        UpdateListVersion.Text = Melnetia_Update_List_version
    End Sub

    Private Sub timer1_timer()
        If Testlauf.Visible Then
            Testlauf.Visible = False
        Else
            Testlauf.Visible = True
        End If
    End Sub
End Class
