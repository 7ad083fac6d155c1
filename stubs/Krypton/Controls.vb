' Stand-in for the Krypton Toolkit: labels, a message box, and thin input controls over the
' Windows Forms ones, with the palette settings kept as plain values.
Namespace ComponentFactory.Krypton.Toolkit

    Friend Module Threads
        ''' <summary>
        ''' ZippoLib changes controls from its workers' threads, which Mono's Windows Forms does not
        ''' bear: such a change is posted to the control's own thread.
        ''' </summary>
        Friend Sub OnOwnThread(c As Control, change As Action)
            If c.InvokeRequired Then c.BeginInvoke(change) Else change()
        End Sub
    End Module

    Public Class LabelValues
        Private ReadOnly _Owner As Control

        Friend Sub New(owner As Control)
            _Owner = owner
        End Sub

        Public Property Text As String
            Get
                Return _Owner.Text
            End Get
            Set(value As String)
                _Owner.Text = value
            End Set
        End Property
    End Class

    Public Class KryptonLabel
        Inherits Label

        Private _LabelStyle As LabelStyle = LabelStyle.NormalControl

        Public Sub New()
            Values = New LabelValues(Me)
            BackColor = Color.Transparent
            ' A label sizes itself to its text.
            AutoSize = True
        End Sub

        Public ReadOnly Property Values As LabelValues
        Public ReadOnly Property StateCommon As New PaletteTriple

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                OnOwnThread(Me, Sub() MyBase.Text = value)
            End Set
        End Property

        Public Property LabelStyle As LabelStyle
            Get
                Return _LabelStyle
            End Get
            Set(value As LabelStyle)
                _LabelStyle = value
                If value = LabelStyle.BoldPanel OrElse value = LabelStyle.BoldControl Then Font = New Font(Font, FontStyle.Bold)
            End Set
        End Property
    End Class

    Public NotInheritable Class KryptonMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class KryptonComboBox
        Inherits ComboBox
    End Class

    Public Class KryptonTextBox
        Inherits TextBox
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox
    End Class

    Public Class KryptonNumericUpDown
        Inherits NumericUpDown
    End Class

    Public Class KryptonListBox
        Inherits ListBox
    End Class

End Namespace
