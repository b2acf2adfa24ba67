''' <summary>
''' 主視窗載入時顯示的初始化畫面。
''' </summary>
Public Class frmInitializing
End Class
