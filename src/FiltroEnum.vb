' Holds the fixed catalogue of selectable filters, pairing each numeric Id and localized
' description with one filter instance created when the type initializes. GetAll and
' GetAllButRandom lazily build and cache the lists of entries. GetById and GetRandomFilter pick
' entries from the full list, and the instance EsImagenFiltrada asks every non-random filter
' whether a file name belongs to it. Each entry owns a single shared filter object, so a level set
' on that filter applies wherever the entry is used.
Imports System.Collections.Generic
Imports System.Linq
Imports Hardcodet.Wpf.TaskbarNotification.Interop
Imports Newtonsoft.Json
Imports BririLio.Languages

Public Class FiltroEnum
    Public Id As Integer
    Public Descripcion As String
    ''' <summary>
    ''' The constructor never sets this, so it stays 0 until assigned.
    ''' </summary>
    Public Nivel As Integer
    ''' <summary>
    ''' Excluded from JSON, so a serialized entry carries only Id, Descripcion and Nivel. The filter
    ''' has to be recovered from the Id, for example through GetById.
    ''' </summary>
    <JsonIgnore()> Public Filtro As IFilter

    Private Shared listaFiltros As List(Of FiltroEnum)
    Private Shared listaFiltrosSinRandom As List(Of FiltroEnum)
    Public Shared SinFiltro As New FiltroEnum(0, FiltroLang.SinFiltro, New NoFilter)
    Public Shared BlancoYNegro As New FiltroEnum(1, FiltroLang.BlancoYNegro, New BlackWhiteFilter)
    Public Shared Contraste As New FiltroEnum(2, FiltroLang.Contraste, New ContrastFilter)
    Public Shared Saturar As New FiltroEnum(3, FiltroLang.Saturar, New SaturationFilter)
    Public Shared RecorteEntropia As New FiltroEnum(4, FiltroLang.RecorteEntropia, New EntropyCropFilter)
    Public Shared Kodachrome As New FiltroEnum(5, FiltroLang.Kodachrome, New KodachromeFilter)
    Public Shared Lomograph As New FiltroEnum(6, FiltroLang.Lomograph, New LomographFilter)
    Public Shared PinturaAceite As New FiltroEnum(7, FiltroLang.PinturaAceite, New OilPaintFilter)
    Public Shared Polaroid As New FiltroEnum(8, FiltroLang.Polaroid, New PolaroidFilter)
    Public Shared Sepia As New FiltroEnum(9, FiltroLang.Sepia, New SepiaFilter)
    Public Shared Desenfocado As New FiltroEnum(10, FiltroLang.Desenfocado, New BlurFilter)
    Public Shared Enfocado As New FiltroEnum(11, FiltroLang.Enfocado, New SharpenFilter)
    Public Shared Vinieta As New FiltroEnum(12, FiltroLang.Vinieta, New VignetteFilter)
    Public Shared SaturarContraste As New FiltroEnum(13, FiltroLang.SaturarContraste, New SaturationContrastFilter)
    ''' <summary>
    ''' Id 14 is unused, so Aleatorio takes 15, and GetById(14) returns Nothing.
    ''' </summary>
    Public Shared Aleatorio As New FiltroEnum(15, FiltroLang.Aleatorio, New RandomFilter)

    Public Sub New(id As Integer, descripcion As String, filtro As IFilter)
        Me.Id = id
        Me.Descripcion = descripcion
        Me.Filtro = filtro
    End Sub

    Public Shared Function GetAll() As List(Of FiltroEnum)
        If listaFiltros Is Nothing Then
            ' Display order differs from Id order: SaturarContraste (13) sits right after
            ' Kodachrome (5).
            listaFiltros = New List(Of FiltroEnum)() From {
                SinFiltro,
                BlancoYNegro,
                Contraste,
                Saturar,
                RecorteEntropia,
                Kodachrome,
                SaturarContraste,
                Lomograph,
                PinturaAceite,
                Polaroid,
                Sepia,
                Desenfocado,
                Enfocado,
                Vinieta,
                Aleatorio
            }
        End If

        Return listaFiltros
    End Function

    Public Shared Function GetAllButRandom() As List(Of FiltroEnum)
        If listaFiltrosSinRandom Is Nothing Then
            listaFiltrosSinRandom = New List(Of FiltroEnum)() From {
                SinFiltro,
                BlancoYNegro,
                Contraste,
                Saturar,
                RecorteEntropia,
                Kodachrome,
                SaturarContraste,
                Lomograph,
                PinturaAceite,
                Polaroid,
                Sepia,
                Desenfocado,
                Enfocado,
                Vinieta
            }
        End If

        Return listaFiltrosSinRandom
    End Function

    ''' <summary>
    ''' Stops at the first filter that claims the file, and Aleatorio is left out of the check.
    ''' </summary>
    Public Function EsImagenFiltrada(archivo As String) As Boolean
        For Each item In GetAllButRandom()
            If item.Filtro.EsImagenFiltrada(archivo) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Scans GetAll in order and returns Nothing when no entry has the Id.
    ''' </summary>
    Friend Shared Function GetById(id As Integer) As FiltroEnum
        For Each item As FiltroEnum In FiltroEnum.GetAll
            If item.Id = id Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    Public Overrides Function ToString() As String
        Return Descripcion
    End Function

    Friend Shared Function GetRandomFilter() As FiltroEnum
        ' Random.Next excludes its upper bound. With 15 entries it returns 0 to 13, so index 14,
        ' Aleatorio, is never chosen.
        Dim r As Integer = New Random().Next(0, FiltroEnum.GetAll.Count - 1)
        Return FiltroEnum.GetAll()(r)
    End Function
End Class
