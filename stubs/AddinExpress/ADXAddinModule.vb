' Stand-in for Add-in Express (namespace AddinExpress.MSO), written for this project: the add-in
' module base class that DEOAddinModule inherits. The host example creates the module, sets
' HostApplication, and raises the start and end events through the Raise... methods.

Namespace AddinExpress.MSO

    Public Class ADXAddinModule
        Inherits System.ComponentModel.Component

        Private Shared _currentInstance As ADXAddinModule

        Public Sub New()
            MyBase.New()
            _currentInstance = Me
        End Sub

        ''' <summary>The module created last.</summary>
        Public Shared ReadOnly Property CurrentInstance As ADXAddinModule
            Get
                Return _currentInstance
            End Get
        End Property

        ''' <summary>The host's Application object; the host sets it before RaiseAddinInitialize.</summary>
        Public Property HostApplication As Object

        Public Property AddinName As String = ""
        Public Property Description As String = ""
        Public Property SupportedApps As ADXOfficeHostApp

        Public Event AddinInitialize As EventHandler
        Public Event AddinStartupComplete As EventHandler
        Public Event AddinFinalize As EventHandler
        Public Event OnRibbonBeforeCreate(sender As Object, ribbonId As String)

        ''' <summary>
        ''' The container that holds the module's ribbon, command bar and event components. The
        ''' module overrides this to return its designer container.
        ''' </summary>
        Public Overridable Function GetContainer() As System.ComponentModel.IContainer
            Return Me.Container
        End Function

        ''' <summary>Removes the module's command bars from the host: they are hidden.</summary>
        Public Overridable Sub UninstallControls()
            Dim container = GetContainer()
            If container Is Nothing Then Return
            For Each bar In container.Components.OfType(Of ADXOlExplorerCommandBar)()
                bar.Visible = False
            Next
        End Sub

        ''' <summary>Registration with the host: there is no COM registry here, so nothing to do.</summary>
        Public Shared Sub ADXRegister(t As Type)
        End Sub

        Public Shared Sub ADXUnregister(t As Type)
        End Sub

        ' The host calls these in this order: RaiseAddinInitialize, RaiseOnRibbonBeforeCreate,
        ' RaiseAddinStartupComplete; at close RaiseAddinFinalize.
        Public Sub RaiseAddinInitialize()
            RaiseEvent AddinInitialize(Me, EventArgs.Empty)
        End Sub

        Public Sub RaiseOnRibbonBeforeCreate(ribbonId As String)
            RaiseEvent OnRibbonBeforeCreate(Me, ribbonId)
        End Sub

        Public Sub RaiseAddinStartupComplete()
            RaiseEvent AddinStartupComplete(Me, EventArgs.Empty)
        End Sub

        Public Sub RaiseAddinFinalize()
            RaiseEvent AddinFinalize(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The module's components by the names its designer gives them (cmdPDF,
        ''' objExplorerRibbonTab...), read from the module's properties; names ignore case.
        ''' </summary>
        Public Function NamedControls() As Dictionary(Of String, Object)
            Dim result As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Dim flags = System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or
                        System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly
            Dim t As Type = Me.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(ADXAddinModule)
                For Each p In t.GetProperties(flags)
                    If GetType(System.ComponentModel.Component).IsAssignableFrom(p.PropertyType) AndAlso
                       p.CanRead AndAlso p.GetIndexParameters().Length = 0 Then
                        Dim value = p.GetValue(Me, Nothing)
                        If value IsNot Nothing AndAlso Not result.ContainsKey(p.Name) Then result.Add(p.Name, value)
                    End If
                Next
                t = t.BaseType
            End While
            Return result
        End Function

    End Class

End Namespace
