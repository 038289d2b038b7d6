' Stand-in for the control arrays of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6.ButtonArray and LabelArray), which is not on this
' machine. Only the members the program calls: SetIndex, GetIndex, the default Item and a Click
' event raised with the clicked control as sender.
Imports System.ComponentModel

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly Members As New Dictionary(Of Short, T)

        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal Member As T, ByVal Index As Short)
            Members(Index) = Member
            AddHandler Member.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub

        Public Function GetIndex(ByVal Member As T) As Short
            Return Members.First(Function(pair) pair.Value Is Member).Key
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return Members(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArray(Of Button)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class
End Namespace
