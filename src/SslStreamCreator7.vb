'クラウド接続のSSL作成（basORCA_API7で宣言）
Public Class SslStreamCreator7
End Class
