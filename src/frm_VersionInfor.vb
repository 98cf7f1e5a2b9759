Public Class frm_VersionInfor

    Private Sub frm_VersionInfor_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim bitmap As Bitmap = New Bitmap(32, 32)
        Dim graphics As Graphics = graphics.FromImage(bitmap)
        
        Label_Title.Text = My.Resources.MyResources.ReString_CL70FTitle
        
        'For this form
        Label_Copyright.Visible = False
        ' Shrinking the form and raising the OK button by the hidden label's height closes the gap
        ' it leaves.
        Me.Height = Me.Height - Label_Copyright.Height
        Button_OK.Top = Button_OK.Top - Label_Copyright.Height

        ' Drawn at 0,0 onto the 32x32 bitmap, so anything beyond 32 pixels is cut off.
        graphics.DrawIcon(My.Resources.C700_Utility, 0, 0)
        graphics.Dispose()
        PictureBox1.Image = bitmap
        Label_Version.Text = "Ver" + AppVersion

    End Sub

End Class
