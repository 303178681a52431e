''' <summary>
''' レジストリ設定クラス（ClassIni が生成する。呼ばれるメンバーはない）
''' </summary>
Public Class ClassRegSet

End Class
