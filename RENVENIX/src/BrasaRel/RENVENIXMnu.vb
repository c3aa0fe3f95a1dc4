Option Explicit On 

Imports RENVENIX.GLB.GLConst
Imports RENVENIX.GLB.GLFunzioni
Imports RENVENIX.CErrorDescription
Imports RENVENIX.ErrorDescriptionCollection
Imports System.Windows.Forms

Namespace BrasaRel
    Public Class RENVENIXMnu
        Inherits MainMenu
        Private gstMnuTmp As RENVENIXGstMnu
        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            MyClass.New()

            'Required for Windows.Forms Class Composition Designer support
            Container.Add(Me)
        End Sub

        Public Sub New()
            InitializeComponent()
            ' One manager is created per menu and reused by every ApplyTheme call.
            gstMnuTmp = New RENVENIXGstMnu()
        End Sub

        'Component overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Component Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            components = New System.ComponentModel.Container
        End Sub

        Public Function ApplyTheme() As Boolean
            ' Init runs first so the manager is set up for this menu before any icon is added.
            Me.gstMnuTmp.Init(Me)
            For i As Integer = 0 To Me.MenuItems.Count - 1
                ' Every top-level item must be a RENVENIXMnuIte; any other MenuItem makes this
                ' cast throw.
                Dim tmpMnu As RENVENIXMnuIte = CType(Me.MenuItems.Item(i), RENVENIXMnuIte)
                Me.gstMnuTmp.AddIcon(tmpMnu, tmpMnu.Icona)
                tmpMnu.ApplyTheme(Me.gstMnuTmp)
            Next

            ' The result is always True; a failure surfaces only as an exception.
            Return True
        End Function
    End Class
End Namespace
