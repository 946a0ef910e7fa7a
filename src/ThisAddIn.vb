Imports Microsoft.Office.Tools.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in's entry class. Outlook creates it with its Application and the Office tools factory,
''' then asks it for its ribbons.
''' </summary>
Public Class ThisAddIn

    Public ReadOnly Property Application As Outlook.Application

    Public Sub New(ByVal factory As Factory, ByVal application As Outlook.Application)
        Me.Application = application
        Globals.Factory = factory
        Globals.ThisAddIn = Me
    End Sub

    ''' <summary>
    ''' The ribbons the host shows on its Explorer window.
    ''' </summary>
    Public Function CreateRibbonObjects() As Microsoft.Office.Tools.Ribbon.RibbonBase()
        Return {New Ribbon1()}
    End Function

    ' This add-in has no form regions.
    Friend Function GetFormRegions() As IList(Of IFormRegion)
        Return New List(Of IFormRegion)()
    End Function

    Friend Function GetFormRegions(ByVal window As Object, ByVal formRegionType As Type) As Object
        Return Activator.CreateInstance(formRegionType, GetFormRegions())
    End Function

End Class
