Partial Class frm_Setting
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_Default_C7000 As System.Windows.Forms.Button

End Class
