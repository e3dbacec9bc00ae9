Partial Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _Key_001 As PictureBoxKey
    Friend WithEvents _Key_002 As PictureBoxKey
    Friend WithEvents _Key_003 As PictureBoxKey
    Friend WithEvents _Key_004 As PictureBoxKey
    Friend WithEvents _Key_005 As PictureBoxKey
    Friend WithEvents _Key_006 As PictureBoxKey
    Friend WithEvents _Key_007 As PictureBoxKey
    Friend WithEvents _Key_008 As PictureBoxKey
    Friend WithEvents _Key_009 As PictureBoxKey
    Friend WithEvents _Key_010 As PictureBoxKey
    Friend WithEvents _Key_011 As PictureBoxKey
    Friend WithEvents _Key_012 As PictureBoxKey
    Friend WithEvents _Key_013 As PictureBoxKey
    Friend WithEvents _Key_014 As PictureBoxKey
    Friend WithEvents _Key_017 As PictureBoxKey
    Friend WithEvents _Key_018 As PictureBoxKey
    Friend WithEvents _Key_019 As PictureBoxKey
    Friend WithEvents _Key_020 As PictureBoxKey
    Friend WithEvents _Key_021 As PictureBoxKey
    Friend WithEvents _Key_022 As PictureBoxKey
    Friend WithEvents _Key_023 As PictureBoxKey
    Friend WithEvents _Key_024 As PictureBoxKey
    Friend WithEvents _Key_025 As PictureBoxKey
    Friend WithEvents _Key_026 As PictureBoxKey
    Friend WithEvents _Key_027 As PictureBoxKey
    Friend WithEvents _Key_028 As PictureBoxKey
    Friend WithEvents _Key_016 As PictureBoxKey
    Friend WithEvents _Key_031 As PictureBoxKey
    Friend WithEvents _Key_032 As PictureBoxKey
    Friend WithEvents _Key_033 As PictureBoxKey
    Friend WithEvents _Key_034 As PictureBoxKey
    Friend WithEvents _Key_035 As PictureBoxKey
    Friend WithEvents _Key_036 As PictureBoxKey
    Friend WithEvents _Key_037 As PictureBoxKey
    Friend WithEvents _Key_038 As PictureBoxKey
    Friend WithEvents _Key_039 As PictureBoxKey
    Friend WithEvents _Key_040 As PictureBoxKey
    Friend WithEvents _Key_041 As PictureBoxKey
    Friend WithEvents _Key_042 As PictureBoxKey

End Class
