Option Strict On
Option Explicit On

Imports System

Namespace Languages
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class Categorias
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BririLio.Categorias", GetType(Categorias).Assembly)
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
        
        Public Shared ReadOnly Property Cat_3D() As String
            Get
                Return ResourceManager.GetString("Cat_3D", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_3DYAbstracto() As String
            Get
                Return ResourceManager.GetString("Cat_3DYAbstracto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Abella() As String
            Get
                Return ResourceManager.GetString("Cat_Abella", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AbellaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AbellaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Abigail() As String
            Get
                Return ResourceManager.GetString("Cat_Abigail", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AbigailHot() As String
            Get
                Return ResourceManager.GetString("Cat_AbigailHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Abstracto() As String
            Get
                Return ResourceManager.GetString("Cat_Abstracto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Adriana() As String
            Get
                Return ResourceManager.GetString("Cat_Adriana", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AdrianaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AdrianaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Aero() As String
            Get
                Return ResourceManager.GetString("Cat_Aero", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Aidra() As String
            Get
                Return ResourceManager.GetString("Cat_Aidra", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AidraHot() As String
            Get
                Return ResourceManager.GetString("Cat_AidraHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Alexis() As String
            Get
                Return ResourceManager.GetString("Cat_Alexis", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AlexisF() As String
            Get
                Return ResourceManager.GetString("Cat_AlexisF", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AlexisFHot() As String
            Get
                Return ResourceManager.GetString("Cat_AlexisFHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AlexisHot() As String
            Get
                Return ResourceManager.GetString("Cat_AlexisHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Alice() As String
            Get
                Return ResourceManager.GetString("Cat_Alice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AliceHot() As String
            Get
                Return ResourceManager.GetString("Cat_AliceHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Alyssia() As String
            Get
                Return ResourceManager.GetString("Cat_Alyssia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AlyssiaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AlyssiaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Amor() As String
            Get
                Return ResourceManager.GetString("Cat_Amor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Angela() As String
            Get
                Return ResourceManager.GetString("Cat_Angela", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AngelaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AngelaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Animales() As String
            Get
                Return ResourceManager.GetString("Cat_Animales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Anime() As String
            Get
                Return ResourceManager.GetString("Cat_Anime", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Antonella() As String
            Get
                Return ResourceManager.GetString("Cat_Antonella", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AntonellaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AntonellaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Aria() As String
            Get
                Return ResourceManager.GetString("Cat_Aria", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AriaHot() As String
            Get
                Return ResourceManager.GetString("Cat_AriaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Ariana() As String
            Get
                Return ResourceManager.GetString("Cat_Ariana", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ArianaHot() As String
            Get
                Return ResourceManager.GetString("Cat_ArianaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Ariel() As String
            Get
                Return ResourceManager.GetString("Cat_Ariel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ArielHot() As String
            Get
                Return ResourceManager.GetString("Cat_ArielHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Arquitectura() As String
            Get
                Return ResourceManager.GetString("Cat_Arquitectura", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Artistico() As String
            Get
                Return ResourceManager.GetString("Cat_Artistico", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Ashley() As String
            Get
                Return ResourceManager.GetString("Cat_Ashley", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_AshleyHot() As String
            Get
                Return ResourceManager.GetString("Cat_AshleyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Autos() As String
            Get
                Return ResourceManager.GetString("Cat_Autos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Aviones() As String
            Get
                Return ResourceManager.GetString("Cat_Aviones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Belka() As String
            Get
                Return ResourceManager.GetString("Cat_Belka", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BelkaHot() As String
            Get
                Return ResourceManager.GetString("Cat_BelkaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Bella() As String
            Get
                Return ResourceManager.GetString("Cat_Bella", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BellaHot() As String
            Get
                Return ResourceManager.GetString("Cat_BellaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Blake() As String
            Get
                Return ResourceManager.GetString("Cat_Blake", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BlakeHot() As String
            Get
                Return ResourceManager.GetString("Cat_BlakeHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BlancoYNegro() As String
            Get
                Return ResourceManager.GetString("Cat_BlancoYNegro", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Britney() As String
            Get
                Return ResourceManager.GetString("Cat_Britney", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BritneyHot() As String
            Get
                Return ResourceManager.GetString("Cat_BritneyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Brooklyn() As String
            Get
                Return ResourceManager.GetString("Cat_Brooklyn", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_BrooklynHot() As String
            Get
                Return ResourceManager.GetString("Cat_BrooklynHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Calendarios() As String
            Get
                Return ResourceManager.GetString("Cat_Calendarios", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Capri() As String
            Get
                Return ResourceManager.GetString("Cat_Capri", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CapriHot() As String
            Get
                Return ResourceManager.GetString("Cat_CapriHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Cara() As String
            Get
                Return ResourceManager.GetString("Cat_Cara", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CaraHot() As String
            Get
                Return ResourceManager.GetString("Cat_CaraHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Caridad() As String
            Get
                Return ResourceManager.GetString("Cat_Caridad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Cassidy() As String
            Get
                Return ResourceManager.GetString("Cat_Cassidy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CassidyHot() As String
            Get
                Return ResourceManager.GetString("Cat_CassidyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Cecilia() As String
            Get
                Return ResourceManager.GetString("Cat_Cecilia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CeciliaHot() As String
            Get
                Return ResourceManager.GetString("Cat_CeciliaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Celebraciones() As String
            Get
                Return ResourceManager.GetString("Cat_Celebraciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Celebridades() As String
            Get
                Return ResourceManager.GetString("Cat_Celebridades", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CelebridadesFemeninas() As String
            Get
                Return ResourceManager.GetString("Cat_CelebridadesFemeninas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CelebridadesMasculinas() As String
            Get
                Return ResourceManager.GetString("Cat_CelebridadesMasculinas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Chanel() As String
            Get
                Return ResourceManager.GetString("Cat_Chanel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ChanelHot() As String
            Get
                Return ResourceManager.GetString("Cat_ChanelHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Cherie() As String
            Get
                Return ResourceManager.GetString("Cat_Cherie", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CherieHot() As String
            Get
                Return ResourceManager.GetString("Cat_CherieHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Chicas() As String
            Get
                Return ResourceManager.GetString("Cat_Chicas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ChicasHot() As String
            Get
                Return ResourceManager.GetString("Cat_ChicasHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Comida() As String
            Get
                Return ResourceManager.GetString("Cat_Comida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ComidaYBebida() As String
            Get
                Return ResourceManager.GetString("Cat_ComidaYBebida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Computadoras() As String
            Get
                Return ResourceManager.GetString("Cat_Computadoras", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Cory() As String
            Get
                Return ResourceManager.GetString("Cat_Cory", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_CoryHot() As String
            Get
                Return ResourceManager.GetString("Cat_CoryHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Dani() As String
            Get
                Return ResourceManager.GetString("Cat_Dani", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Danica() As String
            Get
                Return ResourceManager.GetString("Cat_Danica", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_DanicaHot() As String
            Get
                Return ResourceManager.GetString("Cat_DanicaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_DaniHot() As String
            Get
                Return ResourceManager.GetString("Cat_DaniHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Darina() As String
            Get
                Return ResourceManager.GetString("Cat_Darina", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_DarinaHot() As String
            Get
                Return ResourceManager.GetString("Cat_DarinaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Deportes() As String
            Get
                Return ResourceManager.GetString("Cat_Deportes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_DibujosAnimados() As String
            Get
                Return ResourceManager.GetString("Cat_DibujosAnimados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Dido() As String
            Get
                Return ResourceManager.GetString("Cat_Dido", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_DidoHot() As String
            Get
                Return ResourceManager.GetString("Cat_DidoHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Ejercito() As String
            Get
                Return ResourceManager.GetString("Cat_Ejercito", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Elementos() As String
            Get
                Return ResourceManager.GetString("Cat_Elementos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Elena() As String
            Get
                Return ResourceManager.GetString("Cat_Elena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ElenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_ElenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Eliminada() As String
            Get
                Return ResourceManager.GetString("Cat_Eliminada", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Emily() As String
            Get
                Return ResourceManager.GetString("Cat_Emily", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_EmilyHot() As String
            Get
                Return ResourceManager.GetString("Cat_EmilyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_EmilyW() As String
            Get
                Return ResourceManager.GetString("Cat_EmilyW", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_EmilyWHot() As String
            Get
                Return ResourceManager.GetString("Cat_EmilyWHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Espacio() As String
            Get
                Return ResourceManager.GetString("Cat_Espacio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Estaciones() As String
            Get
                Return ResourceManager.GetString("Cat_Estaciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Fantasia() As String
            Get
                Return ResourceManager.GetString("Cat_Fantasia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Flores() As String
            Get
                Return ResourceManager.GetString("Cat_Flores", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Fotografia() As String
            Get
                Return ResourceManager.GetString("Cat_Fotografia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Freya() As String
            Get
                Return ResourceManager.GetString("Cat_Freya", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_FreyaHot() As String
            Get
                Return ResourceManager.GetString("Cat_FreyaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Gabbie() As String
            Get
                Return ResourceManager.GetString("Cat_Gabbie", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GabbieHot() As String
            Get
                Return ResourceManager.GetString("Cat_GabbieHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Genevieve() As String
            Get
                Return ResourceManager.GetString("Cat_Genevieve", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GenevieveHot() As String
            Get
                Return ResourceManager.GetString("Cat_GenevieveHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Georgia() As String
            Get
                Return ResourceManager.GetString("Cat_Georgia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GeorgiaHot() As String
            Get
                Return ResourceManager.GetString("Cat_GeorgiaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Gia() As String
            Get
                Return ResourceManager.GetString("Cat_Gia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GiaD() As String
            Get
                Return ResourceManager.GetString("Cat_GiaD", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GiaDHot() As String
            Get
                Return ResourceManager.GetString("Cat_GiaDHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GiaHot() As String
            Get
                Return ResourceManager.GetString("Cat_GiaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Gloria() As String
            Get
                Return ResourceManager.GetString("Cat_Gloria", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GloriaHot() As String
            Get
                Return ResourceManager.GetString("Cat_GloriaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Grace() As String
            Get
                Return ResourceManager.GetString("Cat_Grace", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GraceHot() As String
            Get
                Return ResourceManager.GetString("Cat_GraceHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Graciosos() As String
            Get
                Return ResourceManager.GetString("Cat_Graciosos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_GraficosCreativos() As String
            Get
                Return ResourceManager.GetString("Cat_GraficosCreativos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Haley() As String
            Get
                Return ResourceManager.GetString("Cat_Haley", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_HaleyHot() As String
            Get
                Return ResourceManager.GetString("Cat_HaleyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Hilary() As String
            Get
                Return ResourceManager.GetString("Cat_Hilary", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_HilaryHot() As String
            Get
                Return ResourceManager.GetString("Cat_HilaryHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Hime() As String
            Get
                Return ResourceManager.GetString("Cat_Hime", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_HimeHot() As String
            Get
                Return ResourceManager.GetString("Cat_HimeHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Hombres() As String
            Get
                Return ResourceManager.GetString("Cat_Hombres", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Inspiraciones() As String
            Get
                Return ResourceManager.GetString("Cat_Inspiraciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Iveta() As String
            Get
                Return ResourceManager.GetString("Cat_Iveta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_IvetaHot() As String
            Get
                Return ResourceManager.GetString("Cat_IvetaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Ivy() As String
            Get
                Return ResourceManager.GetString("Cat_Ivy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_IvyHot() As String
            Get
                Return ResourceManager.GetString("Cat_IvyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jane() As String
            Get
                Return ResourceManager.GetString("Cat_Jane", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JaneHot() As String
            Get
                Return ResourceManager.GetString("Cat_JaneHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jayden() As String
            Get
                Return ResourceManager.GetString("Cat_Jayden", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JaydenHot() As String
            Get
                Return ResourceManager.GetString("Cat_JaydenHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jenny() As String
            Get
                Return ResourceManager.GetString("Cat_Jenny", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JennyHot() As String
            Get
                Return ResourceManager.GetString("Cat_JennyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jill() As String
            Get
                Return ResourceManager.GetString("Cat_Jill", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JillHot() As String
            Get
                Return ResourceManager.GetString("Cat_JillHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jillian() As String
            Get
                Return ResourceManager.GetString("Cat_Jillian", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JillianHot() As String
            Get
                Return ResourceManager.GetString("Cat_JillianHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Jo() As String
            Get
                Return ResourceManager.GetString("Cat_Jo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_JoHot() As String
            Get
                Return ResourceManager.GetString("Cat_JoHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Juegos() As String
            Get
                Return ResourceManager.GetString("Cat_Juegos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kagney() As String
            Get
                Return ResourceManager.GetString("Cat_Kagney", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KagneyHot() As String
            Get
                Return ResourceManager.GetString("Cat_KagneyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kali() As String
            Get
                Return ResourceManager.GetString("Cat_Kali", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KaliHot() As String
            Get
                Return ResourceManager.GetString("Cat_KaliHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KaliRose() As String
            Get
                Return ResourceManager.GetString("Cat_KaliRose", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KaliRoseHot() As String
            Get
                Return ResourceManager.GetString("Cat_KaliRoseHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Katerina() As String
            Get
                Return ResourceManager.GetString("Cat_Katerina", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KaterinaHot() As String
            Get
                Return ResourceManager.GetString("Cat_KaterinaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Katie() As String
            Get
                Return ResourceManager.GetString("Cat_Katie", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KatieHot() As String
            Get
                Return ResourceManager.GetString("Cat_KatieHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kayden() As String
            Get
                Return ResourceManager.GetString("Cat_Kayden", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KaydenHot() As String
            Get
                Return ResourceManager.GetString("Cat_KaydenHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kayley() As String
            Get
                Return ResourceManager.GetString("Cat_Kayley", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KayleyHot() As String
            Get
                Return ResourceManager.GetString("Cat_KayleyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Keisha() As String
            Get
                Return ResourceManager.GetString("Cat_Keisha", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KeishaHot() As String
            Get
                Return ResourceManager.GetString("Cat_KeishaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kenna() As String
            Get
                Return ResourceManager.GetString("Cat_Kenna", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KennaHot() As String
            Get
                Return ResourceManager.GetString("Cat_KennaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kika() As String
            Get
                Return ResourceManager.GetString("Cat_Kika", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KikaHot() As String
            Get
                Return ResourceManager.GetString("Cat_KikaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Krissy() As String
            Get
                Return ResourceManager.GetString("Cat_Krissy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KrissyHot() As String
            Get
                Return ResourceManager.GetString("Cat_KrissyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kyla() As String
            Get
                Return ResourceManager.GetString("Cat_Kyla", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KylaHot() As String
            Get
                Return ResourceManager.GetString("Cat_KylaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Kyler() As String
            Get
                Return ResourceManager.GetString("Cat_Kyler", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_KylerHot() As String
            Get
                Return ResourceManager.GetString("Cat_KylerHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lana() As String
            Get
                Return ResourceManager.GetString("Cat_Lana", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LanaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LanaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lauren() As String
            Get
                Return ResourceManager.GetString("Cat_Lauren", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LaurenHot() As String
            Get
                Return ResourceManager.GetString("Cat_LaurenHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Layla() As String
            Get
                Return ResourceManager.GetString("Cat_Layla", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LaylaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LaylaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lena() As String
            Get
                Return ResourceManager.GetString("Cat_Lena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lexi() As String
            Get
                Return ResourceManager.GetString("Cat_Lexi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LexiHot() As String
            Get
                Return ResourceManager.GetString("Cat_LexiHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lexxi() As String
            Get
                Return ResourceManager.GetString("Cat_Lexxi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LexxiHot() As String
            Get
                Return ResourceManager.GetString("Cat_LexxiHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Li() As String
            Get
                Return ResourceManager.GetString("Cat_Li", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LiHot() As String
            Get
                Return ResourceManager.GetString("Cat_LiHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lilly() As String
            Get
                Return ResourceManager.GetString("Cat_Lilly", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LillyHot() As String
            Get
                Return ResourceManager.GetString("Cat_LillyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lily() As String
            Get
                Return ResourceManager.GetString("Cat_Lily", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LilyHot() As String
            Get
                Return ResourceManager.GetString("Cat_LilyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lindos() As String
            Get
                Return ResourceManager.GetString("Cat_Lindos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Liya() As String
            Get
                Return ResourceManager.GetString("Cat_Liya", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LiyaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LiyaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lizzie() As String
            Get
                Return ResourceManager.GetString("Cat_Lizzie", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LizzieHot() As String
            Get
                Return ResourceManager.GetString("Cat_LizzieHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lorena() As String
            Get
                Return ResourceManager.GetString("Cat_Lorena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LorenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LorenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lucretia() As String
            Get
                Return ResourceManager.GetString("Cat_Lucretia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LucretiaHot() As String
            Get
                Return ResourceManager.GetString("Cat_LucretiaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lucy() As String
            Get
                Return ResourceManager.GetString("Cat_Lucy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LucyHot() As String
            Get
                Return ResourceManager.GetString("Cat_LucyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Lynette() As String
            Get
                Return ResourceManager.GetString("Cat_Lynette", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_LynetteHot() As String
            Get
                Return ResourceManager.GetString("Cat_LynetteHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Macro() As String
            Get
                Return ResourceManager.GetString("Cat_Macro", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Malena() As String
            Get
                Return ResourceManager.GetString("Cat_Malena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MalenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MalenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Mandi() As String
            Get
                Return ResourceManager.GetString("Cat_Mandi", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MandiHot() As String
            Get
                Return ResourceManager.GetString("Cat_MandiHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Mandy() As String
            Get
                Return ResourceManager.GetString("Cat_Mandy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MandyHot() As String
            Get
                Return ResourceManager.GetString("Cat_MandyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Marcas() As String
            Get
                Return ResourceManager.GetString("Cat_Marcas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Marketa() As String
            Get
                Return ResourceManager.GetString("Cat_Marketa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MarketaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MarketaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Marley() As String
            Get
                Return ResourceManager.GetString("Cat_Marley", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MarleyHot() As String
            Get
                Return ResourceManager.GetString("Cat_MarleyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Marry() As String
            Get
                Return ResourceManager.GetString("Cat_Marry", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MarryHot() As String
            Get
                Return ResourceManager.GetString("Cat_MarryHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Maxa() As String
            Get
                Return ResourceManager.GetString("Cat_Maxa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MaxaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MaxaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Mia() As String
            Get
                Return ResourceManager.GetString("Cat_Mia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MiaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MiaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Michaela() As String
            Get
                Return ResourceManager.GetString("Cat_Michaela", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MichaelaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MichaelaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Mila() As String
            Get
                Return ResourceManager.GetString("Cat_Mila", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MilaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MilaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Moka() As String
            Get
                Return ResourceManager.GetString("Cat_Moka", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MokaHot() As String
            Get
                Return ResourceManager.GetString("Cat_MokaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MotosYBicicletas() As String
            Get
                Return ResourceManager.GetString("Cat_MotosYBicicletas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MujeresDeFantasia() As String
            Get
                Return ResourceManager.GetString("Cat_MujeresDeFantasia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_MundoYCiudades() As String
            Get
                Return ResourceManager.GetString("Cat_MundoYCiudades", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Musica() As String
            Get
                Return ResourceManager.GetString("Cat_Musica", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Natalia() As String
            Get
                Return ResourceManager.GetString("Cat_Natalia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_NataliaHot() As String
            Get
                Return ResourceManager.GetString("Cat_NataliaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_NatGeo() As String
            Get
                Return ResourceManager.GetString("Cat_NatGeo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Naturaleza() As String
            Get
                Return ResourceManager.GetString("Cat_Naturaleza", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Navidad() As String
            Get
                Return ResourceManager.GetString("Cat_Navidad", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Nicole() As String
            Get
                Return ResourceManager.GetString("Cat_Nicole", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_NicoleHot() As String
            Get
                Return ResourceManager.GetString("Cat_NicoleHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Niemira() As String
            Get
                Return ResourceManager.GetString("Cat_Niemira", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_NiemiraHot() As String
            Get
                Return ResourceManager.GetString("Cat_NiemiraHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Nordica() As String
            Get
                Return ResourceManager.GetString("Cat_Nordica", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_NordicaHot() As String
            Get
                Return ResourceManager.GetString("Cat_NordicaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Offline() As String
            Get
                Return ResourceManager.GetString("Cat_Offline", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Otros() As String
            Get
                Return ResourceManager.GetString("Cat_Otros", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Paige() As String
            Get
                Return ResourceManager.GetString("Cat_Paige", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_PaigeHot() As String
            Get
                Return ResourceManager.GetString("Cat_PaigeHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Paisajes() As String
            Get
                Return ResourceManager.GetString("Cat_Paisajes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Peliculas() As String
            Get
                Return ResourceManager.GetString("Cat_Peliculas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_PeliculasYSeries() As String
            Get
                Return ResourceManager.GetString("Cat_PeliculasYSeries", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Playa() As String
            Get
                Return ResourceManager.GetString("Cat_Playa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Raylene() As String
            Get
                Return ResourceManager.GetString("Cat_Raylene", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_RayleneHot() As String
            Get
                Return ResourceManager.GetString("Cat_RayleneHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Riley() As String
            Get
                Return ResourceManager.GetString("Cat_Riley", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_RileyHot() As String
            Get
                Return ResourceManager.GetString("Cat_RileyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_RileyStar() As String
            Get
                Return ResourceManager.GetString("Cat_RileyStar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_RileyStarHot() As String
            Get
                Return ResourceManager.GetString("Cat_RileyStarHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sapphira() As String
            Get
                Return ResourceManager.GetString("Cat_Sapphira", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SapphiraHot() As String
            Get
                Return ResourceManager.GetString("Cat_SapphiraHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sara() As String
            Get
                Return ResourceManager.GetString("Cat_Sara", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sarah() As String
            Get
                Return ResourceManager.GetString("Cat_Sarah", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SarahHot() As String
            Get
                Return ResourceManager.GetString("Cat_SarahHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SaraHot() As String
            Get
                Return ResourceManager.GetString("Cat_SaraHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Scarlit() As String
            Get
                Return ResourceManager.GetString("Cat_Scarlit", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ScarlitHot() As String
            Get
                Return ResourceManager.GetString("Cat_ScarlitHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Serena() As String
            Get
                Return ResourceManager.GetString("Cat_Serena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SerenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_SerenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sheena() As String
            Get
                Return ResourceManager.GetString("Cat_Sheena", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SheenaHot() As String
            Get
                Return ResourceManager.GetString("Cat_SheenaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Stacey() As String
            Get
                Return ResourceManager.GetString("Cat_Stacey", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_StaceyHot() As String
            Get
                Return ResourceManager.GetString("Cat_StaceyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Stacy() As String
            Get
                Return ResourceManager.GetString("Cat_Stacy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_StacyHot() As String
            Get
                Return ResourceManager.GetString("Cat_StacyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Stella() As String
            Get
                Return ResourceManager.GetString("Cat_Stella", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_StellaHot() As String
            Get
                Return ResourceManager.GetString("Cat_StellaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sunny() As String
            Get
                Return ResourceManager.GetString("Cat_Sunny", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SunnyHot() As String
            Get
                Return ResourceManager.GetString("Cat_SunnyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sybil() As String
            Get
                Return ResourceManager.GetString("Cat_Sybil", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SybilHot() As String
            Get
                Return ResourceManager.GetString("Cat_SybilHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Sydney() As String
            Get
                Return ResourceManager.GetString("Cat_Sydney", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_SydneyHot() As String
            Get
                Return ResourceManager.GetString("Cat_SydneyHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Tasha() As String
            Get
                Return ResourceManager.GetString("Cat_Tasha", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_TashaHot() As String
            Get
                Return ResourceManager.GetString("Cat_TashaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Taylor() As String
            Get
                Return ResourceManager.GetString("Cat_Taylor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_TaylorHot() As String
            Get
                Return ResourceManager.GetString("Cat_TaylorHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Tecnologia() As String
            Get
                Return ResourceManager.GetString("Cat_Tecnologia", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Texturas() As String
            Get
                Return ResourceManager.GetString("Cat_Texturas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Tori() As String
            Get
                Return ResourceManager.GetString("Cat_Tori", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ToriHot() As String
            Get
                Return ResourceManager.GetString("Cat_ToriHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Tru() As String
            Get
                Return ResourceManager.GetString("Cat_Tru", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_TruHot() As String
            Get
                Return ResourceManager.GetString("Cat_TruHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_TVSeries() As String
            Get
                Return ResourceManager.GetString("Cat_TVSeries", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Uma() As String
            Get
                Return ResourceManager.GetString("Cat_Uma", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_UmaHot() As String
            Get
                Return ResourceManager.GetString("Cat_UmaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Valentina() As String
            Get
                Return ResourceManager.GetString("Cat_Valentina", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_ValentinaHot() As String
            Get
                Return ResourceManager.GetString("Cat_ValentinaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Vanessa() As String
            Get
                Return ResourceManager.GetString("Cat_Vanessa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_VanessaC() As String
            Get
                Return ResourceManager.GetString("Cat_VanessaC", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_VanessaCHot() As String
            Get
                Return ResourceManager.GetString("Cat_VanessaCHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_VanessaHot() As String
            Get
                Return ResourceManager.GetString("Cat_VanessaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Vectoriales() As String
            Get
                Return ResourceManager.GetString("Cat_Vectoriales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Vehiculos() As String
            Get
                Return ResourceManager.GetString("Cat_Vehiculos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Veronika() As String
            Get
                Return ResourceManager.GetString("Cat_Veronika", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_VeronikaHot() As String
            Get
                Return ResourceManager.GetString("Cat_VeronikaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Viajes() As String
            Get
                Return ResourceManager.GetString("Cat_Viajes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Vika() As String
            Get
                Return ResourceManager.GetString("Cat_Vika", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_VikaHot() As String
            Get
                Return ResourceManager.GetString("Cat_VikaHot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Cat_Vintage() As String
            Get
                Return ResourceManager.GetString("Cat_Vintage", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
