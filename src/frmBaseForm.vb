''' <summary>
''' An empty class declaration; the code here adds no members or behavior.
''' </summary>
Public Class frmBaseForm
End Class
