' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, not to be
' had here): only the control-array members that PHASE GOLD's forms call.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Controls kept by the Short index a VB6 control array gave them.</summary>
    Public Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly Items As New Dictionary(Of Short, T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal item As T, ByVal index As Short)
            Items(index) = item
            HookUp(item)
        End Sub

        Public Function GetIndex(ByVal item As T) As Short
            For Each pair As KeyValuePair(Of Short, T) In Items
                If pair.Value Is item Then Return pair.Key
            Next
            Throw New ArgumentException("The control is not in this array.")
        End Function

        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return Items(index)
            End Get
        End Property

        Protected Overridable Sub HookUp(ByVal item As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' This stub forwards none of its labels' events, unlike the real LabelArray, which raises
    ''' Click and others.
    ''' </summary>
    Public Class LabelArray
        Inherits BaseControlArray(Of Label)

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>Raises each element's Enter, KeyPress and Leave with the element as sender.</summary>
    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)

        ''' <summary>
        ''' Only these three element events are forwarded here; the real TextBoxArray also raises
        ''' Click, TextChanged and many others.
        ''' </summary>
        Public Event Enter As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookUp(ByVal item As TextBox)
            AddHandler item.Enter, Sub(sender, e) RaiseEvent Enter(sender, e)
            AddHandler item.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
            AddHandler item.Leave, Sub(sender, e) RaiseEvent Leave(sender, e)
        End Sub
    End Class
End Namespace
