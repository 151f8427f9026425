''' <summary>
''' Shares a title string, the aml folder under the startup path, and dialog-result holders.
''' </summary>
Module Module1
    Public Const soft As String = "あやつリストファイルエディタ"
    Public amlDir As String = Application.StartupPath & "\aml\"
    Public rlt As DialogResult
    Public msgrlt As MsgBoxResult
End Module
