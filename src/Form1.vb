' placeholder until the recorder lands
Public Class Form1
    Inherits Form
    Public NewOrInsertMissing As String
End Class
