' Stand-in for the Krypton Toolkit (ComponentFactory.Krypton.Toolkit), which no package registry here
' serves: plain Windows Forms controls with only the members that MzGameAccelerator calls.

Public Class KryptonForm
    Inherits Form
End Class

Public Class KryptonCheckBox
    Inherits CheckBox
End Class

Public Enum PaletteBackStyle
    PanelClient
End Enum

Public Class KryptonPanel
    Inherits Panel
    Implements ISupportInitialize

    Public Property PanelBackStyle As PaletteBackStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' The Values of a button, label or header: the text and image of the control that shows them.
''' </summary>
Public Class ContentValues
    Private ReadOnly Owner As Object

    Public Sub New(ByVal owner As Object)
        Me.Owner = owner
    End Sub

    Public Property Text As String
        Get
            Return Owner.Text
        End Get
        Set(ByVal value As String)
            Owner.Text = value
        End Set
    End Property

    Public Property Heading As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property Image As Image
        Get
            Return Owner.Image
        End Get
        Set(ByVal value As Image)
            Owner.Image = value
        End Set
    End Property
End Class

Public Class KryptonButton
    Inherits Button

    Public ReadOnly Property Values As New ContentValues(Me)

    Public Sub New()
        TextImageRelation = TextImageRelation.ImageBeforeText
    End Sub
End Class

Public Class KryptonLabel
    Inherits Label

    Public ReadOnly Property Values As New ContentValues(Me)

    Public Sub New()
        ImageAlign = ContentAlignment.MiddleLeft
        TextAlign = ContentAlignment.MiddleRight
    End Sub
End Class

''' <summary>
''' A heading over a panel that holds the group's controls.
''' </summary>
Public Class KryptonHeaderGroup
    Inherits KryptonPanel

    Private ReadOnly Header As New Label With {.Dock = DockStyle.Top, .Height = 26, .Padding = New Padding(4, 0, 0, 0),
        .ImageAlign = ContentAlignment.MiddleLeft, .TextAlign = ContentAlignment.MiddleCenter}
    Public ReadOnly Property Panel As New KryptonPanel With {.Dock = DockStyle.Fill}
    Public ReadOnly Property ValuesPrimary As New ContentValues(Header)
    Public Property HeaderVisibleSecondary As Boolean

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        Header.Font = New Font(Header.Font, FontStyle.Bold)
        Controls.Add(Panel)
        Controls.Add(Header)
    End Sub

    ' The designer adds the panel's controls before the group has its size: the panel takes that size
    ' here, its layout suspended, so that the controls keep their anchored places.
    Public Overrides Sub EndInit()
        Panel.SuspendLayout()
        Panel.SetBounds(0, Header.Height, ClientSize.Width, ClientSize.Height - Header.Height)
        Panel.ResumeLayout(False)
    End Sub
End Class

Public Class KryptonListItem
    Public Property ShortText As String
    Public Property LongText As String
    Public Property Image As Image

    Public Overrides Function ToString() As String
        Return Trim(ShortText & " " & LongText)
    End Function
End Class

Public Class KryptonListBox
    Inherits ListBox
End Class

Public NotInheritable Class KryptonMessageBox
    Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class
