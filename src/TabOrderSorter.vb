' Assigns tab order by screen position. Every control under a form or container is gathered into
' one flat list, sorted with this class's own Compare method under the chosen ComparisonMethod,
' and numbered 0, 1, 2 and so on in sorted order. Set ComparisonMethod before calling SetTabOrder.
Imports System.Collections.Generic

Public Class TabOrderSorter
   Implements IComparer(Of Control)

   Public Enum ComparisonType
      LeftRight = 1
      TopDown = 2
   End Enum

   Private _ComparisonMethod As ComparisonType = ComparisonType.LeftRight

   Public Sub SetTabOrder(ByRef fForm As Form)
      Dim ilAllItems As ArrayList = getAllControlsOnForm(fForm)
      Dim lCounter As Integer
      Dim ilSortedItems As New List(Of Control)
      Dim Comparer As New TabOrderSorter
      Dim iTmpTabOrder As Integer = 0
      ' The fresh comparer takes this instance's setting; without this line it would always sort
      ' LeftRight, the field's default.
      Comparer.ComparisonMethod = Me._ComparisonMethod
      For lCounter = 0 To ilAllItems.Count - 1
         ilSortedItems.Add(ilAllItems(lCounter))
      Next

      If ilSortedItems.Count > 0 Then
         ilSortedItems.Sort(Comparer)
         For lCounter = 0 To ilSortedItems.Count - 1
            ' Numbering runs on through nested controls, so a child inside a panel continues the
            ' one sequence rather than restarting at zero.
            ilSortedItems(lCounter).TabIndex = iTmpTabOrder
            iTmpTabOrder += 1
         Next
      End If

   End Sub

   Public Sub SetTabOrder(ByRef IControl As Control)
      Dim ilAllItems As ArrayList = getAllControlsOnContainer(IControl)
      Dim lCounter As Integer
      Dim ilSortedItems As New List(Of Control)
      Dim Comparer As New TabOrderSorter
      Dim iTmpTabOrder As Integer = 0
      Comparer.ComparisonMethod = Me._ComparisonMethod
      For lCounter = 0 To ilAllItems.Count - 1
         ilSortedItems.Add(ilAllItems(lCounter))
      Next

      If ilSortedItems.Count > 0 Then
         ilSortedItems.Sort(Comparer)
         For lCounter = 0 To ilSortedItems.Count - 1
            ilSortedItems(lCounter).TabIndex = iTmpTabOrder
            iTmpTabOrder += 1
         Next
      End If

   End Sub

   Private Function getAllControlsOnContainer(ByVal container As Control, _
                                               Optional ByVal reset As Boolean = True) As ArrayList

      ' The Static list lasts between calls on this instance. A top-level call passes reset True
      ' to start a fresh list, while recursive calls pass False so children append to that same
      ' list.
      Static ctlCollection As ArrayList = New ArrayList
      If reset Then ctlCollection = New ArrayList
      Dim ChildControl As Control
      For Each ChildControl In container.Controls
         If ChildControl.Controls.Count = 0 Then
            ctlCollection.Add(ChildControl)
         Else
            ' A container is added before its children, and the recursion then collects them depth
            ' first.
            ctlCollection.Add(ChildControl)
            getAllControlsOnContainer(ChildControl, False)
         End If
      Next
      Return ctlCollection
   End Function

   Public Function Compare(ByVal x As System.Windows.Forms.Control, ByVal y As System.Windows.Forms.Control) As Integer Implements System.Collections.Generic.IComparer(Of System.Windows.Forms.Control).Compare

      Select Case _ComparisonMethod
         ' Row order: smaller Y first, with X breaking ties. Controls at (10,5) and (0,20) sort
         ' (10,5) first. Under TopDown, which compares X first, (0,20) comes first.
         Case ComparisonType.LeftRight
            If x.Location.Y > y.Location.Y Then Return 1
            If x.Location.Y < y.Location.Y Then Return -1
            If x.Location.X > y.Location.X Then Return 1
            If x.Location.X < y.Location.X Then Return -1

         Case ComparisonType.TopDown
            If x.Location.X > y.Location.X Then Return 1
            If x.Location.X < y.Location.X Then Return -1
            If x.Location.Y > y.Location.Y Then Return 1
            If x.Location.Y < y.Location.Y Then Return -1
      End Select

      ' Identical locations compare equal, and List.Sort is unstable, so such controls may end up
      ' in either order.
      Return 0
   End Function

   Public Property ComparisonMethod() As ComparisonType
      Get
         Return _ComparisonMethod
      End Get
      Set(ByVal Value As ComparisonType)
         _ComparisonMethod = Value
      End Set
   End Property

End Class
