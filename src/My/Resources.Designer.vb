Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SAndPi.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        Friend ReadOnly Property blue() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("blue")
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property green() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("green")
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property normal() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("normal")
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property red() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("red")
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
