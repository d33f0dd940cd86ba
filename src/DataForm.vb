''' <summary>
''' Declares a class reachable only from its own assembly, with no members here.
''' </summary>
Friend Class DataForm

End Class
