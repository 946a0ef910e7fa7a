' Keeps the add-in instance and the Outlook tools factory in shared fields that can each be
' assigned only once, and lazily builds the ribbon and form-region collections from them on first
' read. Factory must be set before Ribbons is first read, and ThisAddIn before FormRegions,
' because each getter reads that field directly. The ribbon collection can be narrowed to one
' Explorer or Inspector window. The form-region indexers ask the add-in for that window's regions
' on every call.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports Microsoft.Office.Tools.Outlook

<System.Diagnostics.DebuggerNonUserCode(), _
 System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0")> _
Friend NotInheritable Class Globals

    ''' <summary>
    ''' Only the ThisAddIn setter assigns this field, so it follows that setter's write-once rule.
    ''' </summary>
    Private Shared _ThisAddIn As ThisAddIn

    Private Shared _factory As Microsoft.Office.Tools.Outlook.Factory

    Private Sub New()
    End Sub

    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal value As ThisAddIn)
            ' Write-once: the first non-Nothing value stays, and any later assignment throws
            ' NotSupportedException, so the shared instance cannot be replaced.
            If _ThisAddIn Is Nothing Then
                _ThisAddIn = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared Property Factory() As Microsoft.Office.Tools.Outlook.Factory
        Get
            Return _factory
        End Get
        Set(ByVal value As Microsoft.Office.Tools.Outlook.Factory)
            ' Same write-once rule as ThisAddIn, so the factory used to build Ribbons cannot
            ' change afterwards.
            If _factory Is Nothing Then
                _factory = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Private Shared _ThisRibbonCollection As ThisRibbonCollection
    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            ' Built once and cached. If Factory has not been set yet, _factory is Nothing and this
            ' call raises NullReferenceException.
            If _ThisRibbonCollection Is Nothing Then
                _ThisRibbonCollection = New ThisRibbonCollection(_factory.GetRibbonFactory())
            End If
            Return _ThisRibbonCollection
        End Get
    End Property

    Private Shared _ThisFormRegionCollection As ThisFormRegionCollection
    Friend Shared ReadOnly Property FormRegions() As ThisFormRegionCollection
        Get
            ' Takes the add-in's form-region list once, at first read. Regions that GetFormRegions
            ' returns later are not added to this cached collection.
            If _ThisFormRegionCollection Is Nothing Then
                _ThisFormRegionCollection = New ThisFormRegionCollection(ThisAddIn.GetFormRegions())
            End If

            Return _ThisFormRegionCollection
        End Get
    End Property

End Class

<System.Diagnostics.DebuggerNonUserCode(), _
 System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0")> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Friend ReadOnly Property Ribbon1() As Ribbon1
        Get
            ' Looks up the ribbon of type Ribbon1 within this collection.
            Return Me.GetRibbon(Of Ribbon1)()
        End Get
    End Property

    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
        MyBase.New(factory)
    End Sub

    ''' <summary>
    ''' Narrows the collection to the ribbons of one Inspector window. The overload below does the
    ''' same for an Explorer window.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of ThisRibbonCollection)(inspector)
        End Get
    End Property

    Default Friend ReadOnly Property Item(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As ThisRibbonCollection
        Get
            Return Me.GetRibbonContextCollection(Of ThisRibbonCollection)(explorer)
        End Get
    End Property


End Class

<System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class ThisFormRegionCollection
    Inherits FormRegionCollectionBase

    Default Friend ReadOnly Property Item(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer) As WindowFormRegionCollection
        Get
            ' Not cached: each read asks the add-in for this window's form regions, wrapped as a
            ' WindowFormRegionCollection, and CType casts the result to that type.
            Return CType(Globals.ThisAddIn.GetFormRegions(explorer, GetType(WindowFormRegionCollection)), WindowFormRegionCollection)
        End Get
    End Property

    Default Friend ReadOnly Property Item(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector) As WindowFormRegionCollection
        Get
            Return CType(Globals.ThisAddIn.GetFormRegions(inspector, GetType(WindowFormRegionCollection)), WindowFormRegionCollection)
        End Get
    End Property

    Public Sub New(ByVal list As System.Collections.Generic.IList(Of Microsoft.Office.Tools.Outlook.IFormRegion))
        MyBase.New(list)
    End Sub
End Class

''' <summary>
''' Holds the form regions of a single Outlook window. The add-in builds it, passing the type to the
''' FormRegions indexers.
''' </summary>
<System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class WindowFormRegionCollection
    Inherits FormRegionCollectionBase

    Public Sub New(ByVal list As System.Collections.Generic.IList(Of Microsoft.Office.Tools.Outlook.IFormRegion))
        MyBase.New(list)
    End Sub
End Class
