' Stand-in for the DevExpress tab control, which can't be had here: a Windows Forms TabControl
' and TabPage with the page members and the page-changed event that UCSafetyDevice uses.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraTab

    ''' <summary>Tab control; SelectedPageChanged is raised when the selected page changes (not between BeginInit and EndInit).</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

#Region "Fields"
        Private m_Initializing As Boolean
        ' A page chosen before it was added (the designer sets SelectedTabPage before TabPages.AddRange).
        Private m_PendingPage As XtraTabPage
#End Region

#Region "Events"
        Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)
#End Region

#Region "Properties"
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(Me.SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso Not Me.TabPages.Contains(value) Then
                    m_PendingPage = value
                Else
                    m_PendingPage = Nothing
                    Me.SelectedTab = value
                End If
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return Me.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Me.SelectedIndex = value
            End Set
        End Property
#End Region

#Region "ISupportInitialize"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_PendingPage IsNot Nothing AndAlso Me.TabPages.Contains(m_PendingPage) Then
                Me.SelectedTab = m_PendingPage
            End If
            m_PendingPage = Nothing
            m_Initializing = False
        End Sub
#End Region

#Region "Overrides"
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not m_Initializing Then
                RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs())
            End If
        End Sub
#End Region

    End Class

    ''' <summary>Tab page; Appearance is kept but not applied.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Public Property Appearance As New PageAppearance()
    End Class

    ''' <summary>Appearance of a page: only its client area is set.</summary>
    Public Class PageAppearance
        Public Property PageClient As New DevExpress.XtraEditors.AppearanceObject()
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
    End Class

End Namespace
