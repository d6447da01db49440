' Stand-in for the Windows Update Agent (Microsoft.Update.Session): the searcher answers the host
' file's Update elements that meet the criteria, and its UpdateHistoryEntry elements, newest first.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace WUApiLib

    ''' <summary>
    ''' The searcher rereads the host file on every call, and ClientApplicationID is stored but
    ''' nothing in the stub reads it.
    ''' </summary>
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
            ' Only " and " joins and Name=value tests are understood, compared as exact attribute
            ' text, so criteria using "or", parentheses or quoted values such as Type='Software'
            ' answer differently here than in the Windows Update Agent, which accepts that grammar
            ' and rejects malformed criteria.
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

        Public ReadOnly Property AutoSelectOnWebSites As Boolean Implements IUpdate.AutoSelectOnWebSites
        Public ReadOnly Property CanRequireSource As Boolean Implements IUpdate.CanRequireSource
        Public ReadOnly Property Deadline As Object Implements IUpdate.Deadline
        Public ReadOnly Property DeploymentAction As Integer Implements IUpdate.DeploymentAction
        Public ReadOnly Property Description As String Implements IUpdate.Description
        Public ReadOnly Property DownloadPriority As Integer Implements IUpdate.DownloadPriority
        Public ReadOnly Property EulaText As String Implements IUpdate.EulaText
        Public ReadOnly Property HandlerID As String Implements IUpdate.HandlerID
        Public ReadOnly Property InstallationBehavior As IInstallationBehavior Implements IUpdate.InstallationBehavior
        Public ReadOnly Property RebootBehavior As Integer Implements IInstallationBehavior.RebootBehavior
        Public ReadOnly Property IsBeta As Boolean Implements IUpdate.IsBeta
        Public ReadOnly Property IsDownloaded As Boolean Implements IUpdate.IsDownloaded
        Public ReadOnly Property IsHidden As Boolean Implements IUpdate.IsHidden
        Public ReadOnly Property IsInstalled As Boolean Implements IUpdate.IsInstalled
        Public ReadOnly Property IsMandatory As Boolean Implements IUpdate.IsMandatory
        Public ReadOnly Property IsUninstallable As Boolean Implements IUpdate.IsUninstallable
        Public ReadOnly Property KBArticleIDs As StringCollection Implements IUpdate.KBArticleIDs
        Public ReadOnly Property Languages As StringCollection Implements IUpdate.Languages
        Public ReadOnly Property LastDeploymentChangeTime As Date Implements IUpdate.LastDeploymentChangeTime
        Public ReadOnly Property MaxDownloadSize As Decimal Implements IUpdate.MaxDownloadSize
        Public ReadOnly Property MinDownloadSize As Decimal Implements IUpdate.MinDownloadSize
        Public ReadOnly Property MoreInfoUrls As StringCollection Implements IUpdate.MoreInfoUrls
        Public ReadOnly Property MsrcSeverity As String Implements IUpdate.MsrcSeverity
        Public ReadOnly Property RecommendedCpuSpeed As Integer Implements IUpdate.RecommendedCpuSpeed
        Public ReadOnly Property RecommendedHardDiskSpace As Integer Implements IUpdate.RecommendedHardDiskSpace
        Public ReadOnly Property RecommendedMemory As Integer Implements IUpdate.RecommendedMemory
        Public ReadOnly Property ReleaseNotes As String Implements IUpdate.ReleaseNotes
        Public ReadOnly Property SecurityBulletinIDs As StringCollection Implements IUpdate.SecurityBulletinIDs
        Public ReadOnly Property SupportUrl As String Implements IUpdate.SupportUrl
        Public ReadOnly Property Title As String Implements IUpdate.Title
        Public ReadOnly Property Type As Integer Implements IUpdate.Type
        Public ReadOnly Property UninstallationNotes As String Implements IUpdate.UninstallationNotes

        Friend Sub New(element As XElement)
            Dim flag = Function(name As String) Host.Text(element, name) = "1"
            Dim number = Function(name As String) Decimal.Parse(If(Host.Text(element, name), "0"), CultureInfo.InvariantCulture)
            AutoSelectOnWebSites = flag("AutoSelectOnWebSites")
            CanRequireSource = flag("CanRequireSource")
            ' Deadline is the attribute's text or null, where the agent gives a date or an empty
            ' value.
            Deadline = Host.Text(element, "Deadline")
            DeploymentAction = CInt(number("DeploymentAction"))
            Description = Host.Text(element, "Description")
            DownloadPriority = CInt(number("DownloadPriority"))
            EulaText = Host.Text(element, "EulaText")
            HandlerID = Host.Text(element, "HandlerID")
            InstallationBehavior = Me
            RebootBehavior = CInt(number("RebootBehavior"))
            IsBeta = flag("IsBeta")
            IsDownloaded = flag("IsDownloaded")
            IsHidden = flag("IsHidden")
            IsInstalled = flag("IsInstalled")
            IsMandatory = flag("IsMandatory")
            IsUninstallable = flag("IsUninstallable")
            KBArticleIDs = New StringCollection(element, "KBArticleID")
            Languages = New StringCollection(element, "Language")
            LastDeploymentChangeTime = If(element.Attribute("LastDeploymentChangeTime") Is Nothing, Date.MinValue, CDate(element.Attribute("LastDeploymentChangeTime")))
            MaxDownloadSize = number("MaxDownloadSize")
            MinDownloadSize = number("MinDownloadSize")
            MoreInfoUrls = New StringCollection(element, "MoreInfoUrl")
            MsrcSeverity = Host.Text(element, "MsrcSeverity")
            RecommendedCpuSpeed = CInt(number("RecommendedCpuSpeed"))
            RecommendedHardDiskSpace = CInt(number("RecommendedHardDiskSpace"))
            RecommendedMemory = CInt(number("RecommendedMemory"))
            ReleaseNotes = Host.Text(element, "ReleaseNotes")
            SecurityBulletinIDs = New StringCollection(element, "SecurityBulletinID")
            SupportUrl = Host.Text(element, "SupportUrl")
            Title = Host.Text(element, "Title")
            Type = CInt(number("Type"))
            UninstallationNotes = Host.Text(element, "UninstallationNotes")
        End Sub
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
