''' <summary>
''' 読込中・書込中の進捗表示 (モードレス)。呼出し元が PBar と LblMsg を設定し、終了時に Dispose する。
''' </summary>
Public Class DlgReading

End Class
