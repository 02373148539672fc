' ライセンス管理画面: ライセンスが確認できないとき Form1 の代わりに表示し、TextBox1 に読み取った内容を示す
Public Class LicMngr
End Class
