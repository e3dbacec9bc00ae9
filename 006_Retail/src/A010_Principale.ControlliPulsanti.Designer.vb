Option Explicit On
Option Infer Off
Imports System.Windows.Forms
Imports ElriTor

Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents _panInferiore As System.Windows.Forms.Panel
    Friend WithEvents _panBarraTitolo As System.Windows.Forms.Panel
    Friend WithEvents _lblBarraTitolo As System.Windows.Forms.Label
    Friend WithEvents _panSinistro As System.Windows.Forms.Panel
    Friend WithEvents _pbp_S01 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S14 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S13 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S12 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S11 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S10 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S09 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S08 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S07 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S06 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S05 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S04 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S03 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_S02 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X01 As ElriTor.PictureBoxPlus
    Friend WithEvents _timerTastiera As System.Windows.Forms.Timer
    Friend WithEvents _pbp_MinimizeForm As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_CloseForm As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X02 As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _pbp_X06 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X05 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X04 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X03 As ElriTor.PictureBoxPlus
    Friend WithEvents _panComandiVendita As System.Windows.Forms.Panel
    Friend WithEvents _pbp_T01 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T12 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T10 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T09 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T08_Timer As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _pbp_T06 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T05 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T04 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T03 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T02 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T14 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_T13 As ElriTor.PictureBoxPlus
End Class
