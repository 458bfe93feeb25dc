Partial Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
#Region "Codice generato da Progettazione Windows Form "
#Region "Windows Form Designer generated code "
    Public WithEvents _shpStato5_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_8 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_7 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_6 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_5 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_4 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_3 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_2 As System.Windows.Forms.GroupBox
#End Region
#End Region
#End Region
End Class
