' Stand-in for DevExpress.LookAndFeel, DevExpress.Skins and DevExpress.UserSkins (DevExpress WinForms, not served):
' skins are not drawn; the chosen skin name is only kept.
Namespace DevExpress.LookAndFeel

    ''' <summary>Skin name of a control or of the application (kept).</summary>
    Partial Public Class UserLookAndFeel
        Private m_SkinName As String = "DevExpress Style"
        Public Event StyleChanged As EventHandler

        Public Shared ReadOnly Property [Default] As New UserLookAndFeel

        Public Property SkinName As String
            Get
                Return m_SkinName
            End Get
            Set(value As String)
                m_SkinName = value
                OnStyleChanged()
            End Set
        End Property

        Public Sub SetSkinStyle(skinName As String)
            m_SkinName = skinName
            OnStyleChanged()
        End Sub

        Public Sub Assign(source As UserLookAndFeel)
            If source Is Nothing Then Exit Sub
            m_SkinName = source.m_SkinName
            OnStyleChanged()
        End Sub

        Protected Sub OnStyleChanged()
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The component that sets the application's look and feel: its LookAndFeel is UserLookAndFeel.Default.</summary>
    Partial Public Class DefaultLookAndFeel
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class

    Partial Public Class LookAndFeelHelper
        ''' <summary>Tells the controls that the default look and feel changed: nothing is drawn with skins here.</summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins

    ''' <summary>Turns on skinned forms: nothing is drawn with skins here.</summary>
    Partial Public Class SkinManager
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

    ''' <summary>Colours of one skin element.</summary>
    Partial Public Class SkinColor
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property BackColor As Color = SystemColors.Control
    End Class

    Partial Public Class SkinElement
        Public Sub New(name As String)
            Me.ElementName = name
        End Sub
        Public ReadOnly Property ElementName As String
        Public ReadOnly Property Color As New SkinColor
    End Class

    ''' <summary>A skin: its elements by name. With no skins drawn, every element has the system colours.</summary>
    Partial Public Class Skin
        Private ReadOnly m_Elements As New Dictionary(Of String, SkinElement)(StringComparer.OrdinalIgnoreCase)
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Default Public ReadOnly Property Item(elementName As String) As SkinElement
            Get
                If Not m_Elements.ContainsKey(elementName) Then m_Elements(elementName) = New SkinElement(elementName)
                Return m_Elements(elementName)
            End Get
        End Property
    End Class

    ''' <summary>The navigation pane's part of the skins.</summary>
    Partial Public Class NavPaneSkins
        Public Const SkinCaption As String = "Caption"
        Private Shared ReadOnly s_Skins As New Dictionary(Of String, Skin)(StringComparer.OrdinalIgnoreCase)
        Public Shared Function GetSkin(lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel) As Skin
            Dim name = If(lookAndFeel Is Nothing, "", lookAndFeel.SkinName)
            If Not s_Skins.ContainsKey(name) Then s_Skins(name) = New Skin(name)
            Return s_Skins(name)
        End Function
    End Class
End Namespace

Namespace DevExpress.UserSkins
    ''' <summary>Registers the extra skins: nothing is drawn with skins here.</summary>
    Partial Public Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
