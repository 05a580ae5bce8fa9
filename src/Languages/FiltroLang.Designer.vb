Option Strict On
Option Explicit On


Namespace Languages
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Public Class FiltroLang
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BririLio.FiltroLang", GetType(FiltroLang).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    Public Shared ReadOnly Property Aleatorio() As String
        Get
            Return ResourceManager.GetString("Aleatorio", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property AltoContraste() As String
        Get
            Return ResourceManager.GetString("AltoContraste", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property BlancoYNegro() As String
        Get
            Return ResourceManager.GetString("BlancoYNegro", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Contraste() As String
        Get
            Return ResourceManager.GetString("Contraste", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property ContrasteSaturar() As String
        Get
            Return ResourceManager.GetString("ContrasteSaturar", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Desenfocado() As String
        Get
            Return ResourceManager.GetString("Desenfocado", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Enfocado() As String
        Get
            Return ResourceManager.GetString("Enfocado", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property ExtremoContraste() As String
        Get
            Return ResourceManager.GetString("ExtremoContraste", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Invertir() As String
        Get
            Return ResourceManager.GetString("Invertir", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Kodachrome() As String
        Get
            Return ResourceManager.GetString("Kodachrome", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Lomograph() As String
        Get
            Return ResourceManager.GetString("Lomograph", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property PinturaAceite() As String
        Get
            Return ResourceManager.GetString("PinturaAceite", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Polaroid() As String
        Get
            Return ResourceManager.GetString("Polaroid", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property RecorteEntropia() As String
        Get
            Return ResourceManager.GetString("RecorteEntropia", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Saturar() As String
        Get
            Return ResourceManager.GetString("Saturar", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property SaturarContraste() As String
        Get
            Return ResourceManager.GetString("SaturarContraste", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Sepia() As String
        Get
            Return ResourceManager.GetString("Sepia", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property SinFiltro() As String
        Get
            Return ResourceManager.GetString("SinFiltro", resourceCulture)
        End Get
    End Property
    
    Public Shared ReadOnly Property Vinieta() As String
        Get
            Return ResourceManager.GetString("Vinieta", resourceCulture)
        End Get
    End Property
End Class
End Namespace
