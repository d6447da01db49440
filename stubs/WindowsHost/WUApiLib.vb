' Stand-in for the Windows Update Agent (Microsoft.Update.Session): the searcher answers the host
' file's Update elements that meet the criteria, and its UpdateHistoryEntry elements, newest first.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace WUApiLib

    <ProgId("Microsoft.Update.Session")>
    Public Class UpdateSession
        Public Property ClientApplicationID As String

        Public Function CreateUpdateSearcher() As UpdateSearcher
            Return New UpdateSearcher()
        End Function
    End Class

    Public Class UpdateSearcher

        ''' <summary>Criteria such as "IsInstalled=1 and IsHidden=0": every Name=value must hold.</summary>
        Public Function Search(criteria As String) As ISearchResult
            Dim conditions = criteria.Split({" and "}, StringSplitOptions.RemoveEmptyEntries).
                Select(Function(condition) condition.Split("="c)).ToList()
            Dim found = Host.Elements("Update").
                Where(Function(element) conditions.All(Function(c) Host.Text(element, c(0).Trim()) = c(1).Trim())).
                Select(Function(element) CType(New Update(element), IUpdate)).ToList()
            Return New SearchResult(New UpdateCollection(found))
        End Function

        Public Function GetTotalHistoryCount() As Integer
            Return Host.Elements("UpdateHistoryEntry").Count()
        End Function

        ''' <summary>startIndex is zero-based; past the end, fewer entries come back.</summary>
        Public Function QueryHistory(startIndex As Integer, count As Integer) As List(Of UpdateHistoryEntry)
            Return Host.Elements("UpdateHistoryEntry").Skip(startIndex).Take(count).
                Select(Function(element) New UpdateHistoryEntry(element)).ToList()
        End Function
    End Class

    Public Interface ISearchResult
        ReadOnly Property Updates As UpdateCollection
    End Interface

    Public Interface IUpdate
        ReadOnly Property AutoSelectOnWebSites As Boolean
        ReadOnly Property CanRequireSource As Boolean
        ReadOnly Property Deadline As Object
        ReadOnly Property DeploymentAction As Integer
        ReadOnly Property Description As String
        ReadOnly Property DownloadPriority As Integer
        ReadOnly Property EulaText As String
        ReadOnly Property HandlerID As String
        ReadOnly Property InstallationBehavior As IInstallationBehavior
        ReadOnly Property IsBeta As Boolean
        ReadOnly Property IsDownloaded As Boolean
        ReadOnly Property IsHidden As Boolean
        ReadOnly Property IsInstalled As Boolean
        ReadOnly Property IsMandatory As Boolean
        ReadOnly Property IsUninstallable As Boolean
        ReadOnly Property KBArticleIDs As StringCollection
        ReadOnly Property Languages As StringCollection
        ReadOnly Property LastDeploymentChangeTime As Date
        ReadOnly Property MaxDownloadSize As Decimal
        ReadOnly Property MinDownloadSize As Decimal
        ReadOnly Property MoreInfoUrls As StringCollection
        ReadOnly Property MsrcSeverity As String
        ReadOnly Property RecommendedCpuSpeed As Integer
        ReadOnly Property RecommendedHardDiskSpace As Integer
        ReadOnly Property RecommendedMemory As Integer
        ReadOnly Property ReleaseNotes As String
        ReadOnly Property SecurityBulletinIDs As StringCollection
        ReadOnly Property SupportUrl As String
        ReadOnly Property Title As String
        ReadOnly Property Type As Integer
        ReadOnly Property UninstallationNotes As String
    End Interface

    Public Interface IInstallationBehavior
        ReadOnly Property RebootBehavior As Integer
    End Interface

    Public Class UpdateCollection
        Inherits ReadOnlyCollection(Of IUpdate)

        Friend Sub New(updates As IList(Of IUpdate))
            MyBase.New(updates)
        End Sub
    End Class

    Public Class StringCollection
        Inherits ReadOnlyCollection(Of String)

        Friend Sub New(element As XElement, name As String)
            MyBase.New(element.Elements(name).Select(Function(child) child.Value).ToList())
        End Sub
    End Class

    Friend Class SearchResult
        Implements ISearchResult

        Public ReadOnly Property Updates As UpdateCollection Implements ISearchResult.Updates

        Friend Sub New(updates As UpdateCollection)
            Me.Updates = updates
        End Sub
    End Class

    ''' <summary>An update of the host file: flags are written 1 or 0, lists as child elements.</summary>
    Friend Class Update
        Implements IUpdate, IInstallationBehavior

        Private ReadOnly element As XElement

        Friend Sub New(element As XElement)
            Me.element = element
        End Sub

        Private Function Flag(name As String) As Boolean
            Return Host.Text(element, name) = "1"
        End Function

        Private Function Number(name As String) As Decimal
            Return Decimal.Parse(If(Host.Text(element, name), "0"), CultureInfo.InvariantCulture)
        End Function

        Public ReadOnly Property AutoSelectOnWebSites As Boolean Implements IUpdate.AutoSelectOnWebSites
            Get
                Return Flag("AutoSelectOnWebSites")
            End Get
        End Property
        Public ReadOnly Property CanRequireSource As Boolean Implements IUpdate.CanRequireSource
            Get
                Return Flag("CanRequireSource")
            End Get
        End Property
        Public ReadOnly Property Deadline As Object Implements IUpdate.Deadline
            Get
                Return Host.Text(element, "Deadline")
            End Get
        End Property
        Public ReadOnly Property DeploymentAction As Integer Implements IUpdate.DeploymentAction
            Get
                Return CInt(Number("DeploymentAction"))
            End Get
        End Property
        Public ReadOnly Property Description As String Implements IUpdate.Description
            Get
                Return Host.Text(element, "Description")
            End Get
        End Property
        Public ReadOnly Property DownloadPriority As Integer Implements IUpdate.DownloadPriority
            Get
                Return CInt(Number("DownloadPriority"))
            End Get
        End Property
        Public ReadOnly Property EulaText As String Implements IUpdate.EulaText
            Get
                Return Host.Text(element, "EulaText")
            End Get
        End Property
        Public ReadOnly Property HandlerID As String Implements IUpdate.HandlerID
            Get
                Return Host.Text(element, "HandlerID")
            End Get
        End Property
        Public ReadOnly Property InstallationBehavior As IInstallationBehavior Implements IUpdate.InstallationBehavior
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property RebootBehavior As Integer Implements IInstallationBehavior.RebootBehavior
            Get
                Return CInt(Number("RebootBehavior"))
            End Get
        End Property
        Public ReadOnly Property IsBeta As Boolean Implements IUpdate.IsBeta
            Get
                Return Flag("IsBeta")
            End Get
        End Property
        Public ReadOnly Property IsDownloaded As Boolean Implements IUpdate.IsDownloaded
            Get
                Return Flag("IsDownloaded")
            End Get
        End Property
        Public ReadOnly Property IsHidden As Boolean Implements IUpdate.IsHidden
            Get
                Return Flag("IsHidden")
            End Get
        End Property
        Public ReadOnly Property IsInstalled As Boolean Implements IUpdate.IsInstalled
            Get
                Return Flag("IsInstalled")
            End Get
        End Property
        Public ReadOnly Property IsMandatory As Boolean Implements IUpdate.IsMandatory
            Get
                Return Flag("IsMandatory")
            End Get
        End Property
        Public ReadOnly Property IsUninstallable As Boolean Implements IUpdate.IsUninstallable
            Get
                Return Flag("IsUninstallable")
            End Get
        End Property
        Public ReadOnly Property KBArticleIDs As StringCollection Implements IUpdate.KBArticleIDs
            Get
                Return New StringCollection(element, "KBArticleID")
            End Get
        End Property
        Public ReadOnly Property Languages As StringCollection Implements IUpdate.Languages
            Get
                Return New StringCollection(element, "Language")
            End Get
        End Property
        Public ReadOnly Property LastDeploymentChangeTime As Date Implements IUpdate.LastDeploymentChangeTime
            Get
                Return If(element.Attribute("LastDeploymentChangeTime") Is Nothing, Date.MinValue, CDate(element.Attribute("LastDeploymentChangeTime")))
            End Get
        End Property
        Public ReadOnly Property MaxDownloadSize As Decimal Implements IUpdate.MaxDownloadSize
            Get
                Return Number("MaxDownloadSize")
            End Get
        End Property
        Public ReadOnly Property MinDownloadSize As Decimal Implements IUpdate.MinDownloadSize
            Get
                Return Number("MinDownloadSize")
            End Get
        End Property
        Public ReadOnly Property MoreInfoUrls As StringCollection Implements IUpdate.MoreInfoUrls
            Get
                Return New StringCollection(element, "MoreInfoUrl")
            End Get
        End Property
        Public ReadOnly Property MsrcSeverity As String Implements IUpdate.MsrcSeverity
            Get
                Return Host.Text(element, "MsrcSeverity")
            End Get
        End Property
        Public ReadOnly Property RecommendedCpuSpeed As Integer Implements IUpdate.RecommendedCpuSpeed
            Get
                Return CInt(Number("RecommendedCpuSpeed"))
            End Get
        End Property
        Public ReadOnly Property RecommendedHardDiskSpace As Integer Implements IUpdate.RecommendedHardDiskSpace
            Get
                Return CInt(Number("RecommendedHardDiskSpace"))
            End Get
        End Property
        Public ReadOnly Property RecommendedMemory As Integer Implements IUpdate.RecommendedMemory
            Get
                Return CInt(Number("RecommendedMemory"))
            End Get
        End Property
        Public ReadOnly Property ReleaseNotes As String Implements IUpdate.ReleaseNotes
            Get
                Return Host.Text(element, "ReleaseNotes")
            End Get
        End Property
        Public ReadOnly Property SecurityBulletinIDs As StringCollection Implements IUpdate.SecurityBulletinIDs
            Get
                Return New StringCollection(element, "SecurityBulletinID")
            End Get
        End Property
        Public ReadOnly Property SupportUrl As String Implements IUpdate.SupportUrl
            Get
                Return Host.Text(element, "SupportUrl")
            End Get
        End Property
        Public ReadOnly Property Title As String Implements IUpdate.Title
            Get
                Return Host.Text(element, "Title")
            End Get
        End Property
        Public ReadOnly Property Type As Integer Implements IUpdate.Type
            Get
                Return CInt(Number("Type"))
            End Get
        End Property
        Public ReadOnly Property UninstallationNotes As String Implements IUpdate.UninstallationNotes
            Get
                Return Host.Text(element, "UninstallationNotes")
            End Get
        End Property
    End Class

    ''' <summary>An entry of the update history, read late-bound by the program.</summary>
    Public Class UpdateHistoryEntry
        Public ReadOnly Property Title As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property Operation As Integer
        Public ReadOnly Property ResultCode As Integer
        Public ReadOnly Property ServerSelection As Integer
        Public ReadOnly Property UninstallationNotes As String
        Public ReadOnly Property ClientApplicationID As String
        Public ReadOnly Property ServiceID As String
        Public ReadOnly Property UninstallationSteps As List(Of String)

        Friend Sub New(element As XElement)
            Title = Host.Text(element, "Title")
            Description = Host.Text(element, "Description")
            [Date] = CDate(element.Attribute("Date"))
            Operation = CInt(Val(Host.Text(element, "Operation")))
            ResultCode = CInt(Val(Host.Text(element, "ResultCode")))
            ServerSelection = CInt(Val(Host.Text(element, "ServerSelection")))
            UninstallationNotes = Host.Text(element, "UninstallationNotes")
            ClientApplicationID = Host.Text(element, "ClientApplicationID")
            ServiceID = Host.Text(element, "ServiceID")
            UninstallationSteps = element.Elements("UninstallationStep").Select(Function(child) child.Value).ToList()
        End Sub
    End Class

End Namespace
