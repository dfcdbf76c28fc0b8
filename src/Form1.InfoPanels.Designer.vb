Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_appvsrvr As System.Windows.Forms.Label
    Friend WithEvents Panel_AppVInfo As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button_CTXReport As System.Windows.Forms.Button
    Friend WithEvents Panel_CTXReports As System.Windows.Forms.Panel
    Friend WithEvents RadioButton_CTXRep2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CTXRep1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel_AppVReports As System.Windows.Forms.Panel
    Friend WithEvents RadioButton_AppVRep2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_AppVRep1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button_AppVReport As System.Windows.Forms.Button
    Friend WithEvents Button_CTXENDIS As System.Windows.Forms.Button
    Friend WithEvents Button_AppVPackView As System.Windows.Forms.Button
End Class
