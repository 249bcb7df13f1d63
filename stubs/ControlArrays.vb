' Stand-in for the control arrays of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6), which is not to be had here. It holds only what
' SettingFrm and its designer call: New(container), SetIndex, GetIndex, the default indexer,
' ISupportInitialize, and the Click and TextChanged events raised with the control as sender.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Controls are kept by Short index in a dictionary, so a second SetIndex on one index replaces
    ''' the control there, an unused index in the indexer throws KeyNotFoundException, and GetIndex
    ''' gives -1 for a control never added; each SetIndex call on the button or text box array adds
    ''' one more handler, so setting one control twice relays its event twice.
    ''' </summary>
    Public Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private mcolControls As New Dictionary(Of Short, T)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Overridable Sub SetIndex(ByVal objControl As T, ByVal Index As Short)
            mcolControls(Index) = objControl
        End Sub

        Public Function GetIndex(ByVal objControl As T) As Short
            For Each objPair As KeyValuePair(Of Short, T) In mcolControls
                If objPair.Value Is objControl Then Return objPair.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return mcolControls(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray(Of ComboBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits BaseControlArray(Of CheckBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)

        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Overrides Sub SetIndex(ByVal objControl As Button, ByVal Index As Short)
            MyBase.SetIndex(objControl, Index)
            AddHandler objControl.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)

        Public Event TextChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Overrides Sub SetIndex(ByVal objControl As TextBox, ByVal Index As Short)
            MyBase.SetIndex(objControl, Index)
            AddHandler objControl.TextChanged, Sub(sender, e) RaiseEvent TextChanged(sender, e)
        End Sub
    End Class

End Namespace
