' Stand-in for the DevExpress editors (radio group and label), which can't be had here: a radio
' group with one RadioButton per item, its EditValue and SelectedIndex kept in step, and a
' Label whose font comes from its Appearance.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

#Region "Appearance"
    ''' <summary>Appearance settings. Only Font is applied (by the control that owns it); the rest are kept.</summary>
    Public Class AppearanceObject
        Private m_Font As Font

        Friend Event FontChanged As EventHandler

        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Options As New AppearanceOptions()

        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(ByVal value As Font)
                m_Font = value
                RaiseEvent FontChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
    End Class
#End Region

#Region "LabelControl"
    ''' <summary>A Label that sizes itself to its text and takes its font from Appearance.Font.</summary>
    Public Class LabelControl
        Inherits Label

        Private WithEvents m_Appearance As New AppearanceObject()

        Public Sub New()
            Me.AutoSize = True
            ' Its own text colour, not the parent's: the designer makes the gauge group's ForeColor transparent.
            Me.ForeColor = SystemColors.ControlText
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return m_Appearance
            End Get
        End Property

        Private Sub PiAppearanceFontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.FontChanged
            If m_Appearance.Font IsNot Nothing Then Me.Font = m_Appearance.Font
        End Sub
    End Class
#End Region

#Region "RadioGroup"
    ''' <summary>
    ''' One radio button per item of Properties.Items, stacked top to bottom, showing the item's
    ''' Description. EditValue and SelectedIndex follow each other (-1: EditValue matches no
    ''' item). SelectedIndexChanged is raised on every change of the index, from code or from a
    ''' click, but never between Properties.BeginInit and Properties.EndInit.
    ''' </summary>
    Public Class RadioGroup
        Inherits Control

#Region "Fields"
        Private WithEvents m_Properties As RadioGroupProperties
        Private WithEvents m_Appearance As AppearanceObject
        Private WithEvents m_Items As RadioGroupItemCollection
        Private m_EditValue As Object
        Private m_SelectedIndex As Integer = -1
        Private m_Initializing As Boolean
        ' True while the buttons are checked from code, so that their CheckedChanged is ignored.
        Private m_Updating As Boolean
        Private m_Buttons As New List(Of RadioButton)
#End Region

        Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            m_Properties = New RadioGroupProperties()
            m_Appearance = m_Properties.Appearance
            m_Items = m_Properties.Items
            ' Its own text colour, not the parent's: the designer makes the gauge group's ForeColor transparent.
            Me.ForeColor = SystemColors.ControlText
        End Sub

#Region "Properties"
        Public ReadOnly Property Properties As RadioGroupProperties
            Get
                Return m_Properties
            End Get
        End Property

        Public Property AutoSizeInLayoutControl As Boolean

        Public Property EditValue As Object
            Get
                Return m_EditValue
            End Get
            Set(ByVal value As Object)
                m_EditValue = value
                PiSetIndex(PiFindIndex(value))
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return m_SelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < m_Items.Count Then
                    m_EditValue = m_Items(value).Value
                Else
                    value = -1
                    m_EditValue = Nothing
                End If
                PiSetIndex(value)
            End Set
        End Property
#End Region

#Region "Index and buttons"
        Private Function PiFindIndex(ByVal value As Object) As Integer
            If value Is Nothing Then Return -1
            For i As Integer = 0 To m_Items.Count - 1
                Dim itemValue As Object = m_Items(i).Value
                If Object.Equals(itemValue, value) Then Return i
                If itemValue IsNot Nothing AndAlso String.Equals(itemValue.ToString(), value.ToString()) Then Return i
            Next
            Return -1
        End Function

        Private Sub PiSetIndex(ByVal index As Integer)
            If m_Initializing Then
                ' EndInit works the index out again once the items are there.
                m_SelectedIndex = index
                Return
            End If
            If index = m_SelectedIndex Then Return
            m_SelectedIndex = index
            PiCheckButtons()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub PiCheckButtons()
            m_Updating = True
            Try
                For i As Integer = 0 To m_Buttons.Count - 1
                    m_Buttons(i).Checked = (i = m_SelectedIndex)
                Next
            Finally
                m_Updating = False
            End Try
        End Sub

        Private Sub PiRebuildButtons()
            Me.SuspendLayout()
            For Each button As RadioButton In m_Buttons
                RemoveHandler button.CheckedChanged, AddressOf PiButtonCheckedChanged
                Me.Controls.Remove(button)
                button.Dispose()
            Next
            m_Buttons.Clear()
            For i As Integer = 0 To m_Items.Count - 1
                Dim item As RadioGroupItem = m_Items(i)
                Dim button As New RadioButton()
                button.Text = item.Description
                button.AutoSize = False
                AddHandler button.CheckedChanged, AddressOf PiButtonCheckedChanged
                m_Buttons.Add(button)
                Me.Controls.Add(button)
            Next
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Private Sub PiButtonCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            If m_Updating Then Return
            Dim button As RadioButton = DirectCast(sender, RadioButton)
            If button.Checked Then Me.SelectedIndex = m_Buttons.IndexOf(button)
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If m_Buttons.Count = 0 Then Return
            Dim rowHeight As Integer = Me.ClientSize.Height \ m_Buttons.Count
            For i As Integer = 0 To m_Buttons.Count - 1
                m_Buttons(i).SetBounds(0, i * rowHeight, Me.ClientSize.Width, rowHeight)
            Next
        End Sub
#End Region

#Region "Properties events"
        Private Sub PiBeginInit(ByVal sender As Object, ByVal e As EventArgs) Handles m_Properties.InitBegun
            m_Initializing = True
        End Sub

        Private Sub PiEndInit(ByVal sender As Object, ByVal e As EventArgs) Handles m_Properties.InitEnded
            m_Initializing = False
            PiRebuildButtons()
            m_SelectedIndex = PiFindIndex(m_EditValue)
            PiCheckButtons()
        End Sub

        Private Sub PiItemsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Items.Changed
            If m_Initializing Then Return
            PiRebuildButtons()
            Dim index As Integer = PiFindIndex(m_EditValue)
            If index = m_SelectedIndex Then
                PiCheckButtons()
            Else
                PiSetIndex(index)
            End If
        End Sub

        Private Sub PiAppearanceFontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Appearance.FontChanged
            ' The buttons take the group's font.
            If m_Appearance.Font IsNot Nothing Then Me.Font = m_Appearance.Font
        End Sub
#End Region

    End Class

    ''' <summary>Settings of a RadioGroup: its items and appearance. BeginInit/EndInit hold back the index until the items are there.</summary>
    Public Class RadioGroupProperties
        Implements ISupportInitialize

        Friend Event InitBegun As EventHandler
        Friend Event InitEnded As EventHandler

        Public ReadOnly Property Items As New RadioGroupItemCollection()
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property AppearanceFocused As New AppearanceObject()
        Public Property BorderStyle As BorderStyles

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            RaiseEvent InitBegun(Me, EventArgs.Empty)
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RaiseEvent InitEnded(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        NoBorder
    End Enum

    ''' <summary>One choice of a RadioGroup: the Value it stands for and the Description shown.</summary>
    Public Class RadioGroupItem
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Property Value As Object
        Public Property Description As String
    End Class

    ''' <summary>The items of a RadioGroup; AddRange is reported to the group.</summary>
    Public Class RadioGroupItemCollection
        Private m_Items As New List(Of RadioGroupItem)

        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal items() As RadioGroupItem)
            m_Items.AddRange(items)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As RadioGroupItem
            Get
                Return m_Items(index)
            End Get
        End Property

        Friend ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property
    End Class

End Namespace
