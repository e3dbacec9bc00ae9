Partial Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _GRUPPO01 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO02 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO04 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO03 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO08 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO07 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO06 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO05 As ElriTor.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _CTRLTouch As ElriTor.MapTouch
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox0 As System.Windows.Forms.PictureBox
    Friend WithEvents _panComandi As System.Windows.Forms.Panel
    Friend WithEvents _pbp_T11_Timer As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _pbp_T07_Check As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _pbp_S04 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S06 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S05 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S03 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S02 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S01 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T06 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T05 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T04 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T03 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T02 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T01 As ElriTor.PictureBoxPlus
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents _timerAggiorna As System.Windows.Forms.Timer
    Friend WithEvents _pbp_T09 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T08 As ElriTor.PictureBoxPlus
    Friend WithEvents _lblData As System.Windows.Forms.Label
End Class
