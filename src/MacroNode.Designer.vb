Imports System.Windows.Forms

Public Class MacroNode
    Inherits LinkNode

    Private _Links As ArrayList = New ArrayList

#Region "Ctor"
    Public Sub New(ByVal pName As String)
        MyBase.New()
        With Me
            .Name = pName
            .Text = pName
            .Tag = "M"
            .ImageKey = 14.ToString
        End With
    End Sub

    Public Sub New()
        MyBase.New()
        With Me
            .ImageKey = 14.ToString
        End With
    End Sub
#End Region

#Region "Properties"
    Public Property Links() As ArrayList
        Get
            Return _Links
        End Get
        Set(ByVal value As ArrayList)
            _Links = value
        End Set
    End Property

#End Region

#Region "Links Methods"
    Public Sub AddLink(ByVal newNode As TreeNode)
        If newNode Is Nothing Then
            Return
        End If
        For Each chk As TreeNode In Links
            If chk Is Nothing Then
                Continue For
            ElseIf chk.Name = newNode.Name Then
                Return
            End If
        Next
        Links.Add(newNode)
    End Sub

    Public Sub RemoveLink(ByVal removeNode As TreeNode)
        Try
            Dim tmpLink As TreeNode = Nothing
            For Each aNode As TreeNode In Links
                If aNode Is Nothing Then
                    Continue For
                ElseIf aNode.Text = removeNode.Text Then
                    tmpLink = aNode
                    Exit For
                End If
            Next

            Links.Remove(tmpLink)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ClearLinks()
        If Nodes Is Nothing Then
            Return
        End If
        _Links.Clear()
    End Sub

    Public Sub ShowLinks()
        With Me
            If .Nodes IsNot Nothing Then .Nodes.Clear()
            For Each aNode As TreeNode In Links
                If aNode Is Nothing Then
                    Continue For
                End If
                .Nodes.Add(CType(aNode.Clone, TreeNode))
            Next
        End With
    End Sub
#End Region
End Class
