Imports System.Configuration

Partial Friend NotInheritable Class AppSettings
    Inherits ApplicationSettingsBase

    ''' <summary>
    ''' Single shared instance used throughout the program. Synchronized marks it as synchronized so
    ''' reads and writes go through locked access, and the CType restores the derived type because
    ''' Synchronized is declared to return the base settings type.
    ''' </summary>
    Public Shared ReadOnly Property [Default] As AppSettings = CType(Synchronized(New AppSettings()), AppSettings)

    ''' <summary>
    ''' Reassigns every loaded value to itself before saving. The PropertyValue setter marks a value
    ''' as changed, so the provider treats every loaded setting as modified and writes it, not only
    ''' the ones set since they were loaded.
    ''' </summary>
    Public Overrides Sub Save()
        For Each value As SettingsPropertyValue In PropertyValues
            value.PropertyValue = value.PropertyValue
        Next
        ' Persistence is left to the base class and its settings provider, called once after every
        ' value has been marked.
        MyBase.Save()
    End Sub

    ''' <summary>
    ''' Each property below reads and writes the base indexer under a key spelled exactly like the
    ''' property name, and the attributes make it per-user with the given default text. Renaming a
    ''' property without changing its key string breaks the link to stored values. Getters convert
    ''' with CStr, CBool or CDate, so a stored value that will not convert to the declared type
    ''' makes the getter throw.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("Minutes")>
    Public Property cboBlogIntervalTimescale As String
        Get
            ' StartBlogging compares this value against four timescale strings to pick AddSeconds,
            ' AddMinutes, AddHours or AddDays. A value that matches none of them leaves the next
            ' post time unchanged, so every post would get the same scheduled time.
            Return CStr(Me("cboBlogIntervalTimescale"))
        End Get
        Set(value As String)
            Me("cboBlogIntervalTimescale") = value
        End Set
    End Property

    ''' <summary>
    ''' The GatherFrom strings default to empty text, so no source is stored until one is saved.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboCommentGatherFrom As String
        Get
            Return CStr(Me("cboCommentGatherFrom"))
        End Get
        Set(value As String)
            Me("cboCommentGatherFrom") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboFollowGatherFrom As String
        Get
            Return CStr(Me("cboFollowGatherFrom"))
        End Get
        Set(value As String)
            Me("cboFollowGatherFrom") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboLikeGatherFrom As String
        Get
            Return CStr(Me("cboLikeGatherFrom"))
        End Get
        Set(value As String)
            Me("cboLikeGatherFrom") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboMessageGatherFrom As String
        Get
            Return CStr(Me("cboMessageGatherFrom"))
        End Get
        Set(value As String)
            Me("cboMessageGatherFrom") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboReblogGatherFrom As String
        Get
            Return CStr(Me("cboReblogGatherFrom"))
        End Get
        Set(value As String)
            Me("cboReblogGatherFrom") = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as free text, so any code comparing it must match this spelling and case exactly.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("job queue")>
    Public Property cboSchedulingAction As String
        Get
            Return CStr(Me("cboSchedulingAction"))
        End Get
        Set(value As String)
            Me("cboSchedulingAction") = value
        End Set
    End Property

    ''' <summary>
    ''' Together with txtSchedulingStartHH and txtSchedulingStartMM this forms a start time held as
    ''' three separate strings, not as a Date. With the defaults they read as 12, 00 and AM, and
    ''' combining them is left to whoever reads these settings.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("AM")>
    Public Property cboSchedulingStartAMPM As String
        Get
            Return CStr(Me("cboSchedulingStartAMPM"))
        End Get
        Set(value As String)
            Me("cboSchedulingStartAMPM") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property cboScrapeGatherFrom As String
        Get
            Return CStr(Me("cboScrapeGatherFrom"))
        End Get
        Set(value As String)
            Me("cboScrapeGatherFrom") = value
        End Set
    End Property

    ''' <summary>
    ''' Boolean settings store their defaults as the text True or False, which CBool converts when
    ''' read.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkDisableBrowserImages As Boolean
        Get
            Return CBool(Me("chkDisableBrowserImages"))
        End Get
        Set(value As Boolean)
            Me("chkDisableBrowserImages") = value
        End Set
    End Property

    ''' <summary>
    ''' One of the few flags that defaults to on, along with the three skip-before flags further
    ''' down.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property chkDisablePreview As Boolean
        Get
            Return CBool(Me("chkDisablePreview"))
        End Get
        Set(value As Boolean)
            Me("chkDisablePreview") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkLikeMonitor As Boolean
        Get
            Return CBool(Me("chkLikeMonitor"))
        End Get
        Set(value As Boolean)
            Me("chkLikeMonitor") = value
        End Set
    End Property

    ''' <summary>
    ''' Independent flag. Nothing in this class ties it to txtMultiActionPostsFile.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkMultiActionDeleteWhenProcessed As Boolean
        Get
            Return CBool(Me("chkMultiActionDeleteWhenProcessed"))
        End Get
        Set(value As Boolean)
            Me("chkMultiActionDeleteWhenProcessed") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkOnlyReblogPhotos As Boolean
        Get
            Return CBool(Me("chkOnlyReblogPhotos"))
        End Get
        Set(value As Boolean)
            Me("chkOnlyReblogPhotos") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkOnlyUnfollowNonFollowers As Boolean
        Get
            Return CBool(Me("chkOnlyUnfollowNonFollowers"))
        End Get
        Set(value As Boolean)
            Me("chkOnlyUnfollowNonFollowers") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkPlaySound As Boolean
        Get
            Return CBool(Me("chkPlaySound"))
        End Get
        Set(value As Boolean)
            Me("chkPlaySound") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkReblogMonitor As Boolean
        Get
            Return CBool(Me("chkReblogMonitor"))
        End Get
        Set(value As Boolean)
            Me("chkReblogMonitor") = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from radStartImmediately. Each flag has its own key, so setting one does not change
    ''' the other.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkSchedulingStartImmediately As Boolean
        Get
            Return CBool(Me("chkSchedulingStartImmediately"))
        End Get
        Set(value As Boolean)
            Me("chkSchedulingStartImmediately") = value
        End Set
    End Property

    ''' <summary>
    ''' This and the next two skip-before flags default to True, so a fresh profile starts with them
    ''' enabled.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property chkSkipFollowedBefore As Boolean
        Get
            Return CBool(Me("chkSkipFollowedBefore"))
        End Get
        Set(value As Boolean)
            Me("chkSkipFollowedBefore") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property chkSkipLikedBefore As Boolean
        Get
            Return CBool(Me("chkSkipLikedBefore"))
        End Get
        Set(value As Boolean)
            Me("chkSkipLikedBefore") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property chkSkipMessagedBefore As Boolean
        Get
            Return CBool(Me("chkSkipMessagedBefore"))
        End Get
        Set(value As Boolean)
            Me("chkSkipMessagedBefore") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkTakeBreaks As Boolean
        Get
            Return CBool(Me("chkTakeBreaks"))
        End Get
        Set(value As Boolean)
            Me("chkTakeBreaks") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkUnfollowExclude As Boolean
        Get
            Return CBool(Me("chkUnfollowExclude"))
        End Get
        Set(value As Boolean)
            Me("chkUnfollowExclude") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkUseProxyForAllAccounts As Boolean
        Get
            Return CBool(Me("chkUseProxyForAllAccounts"))
        End Get
        Set(value As Boolean)
            Me("chkUseProxyForAllAccounts") = value
        End Set
    End Property

    ''' <summary>
    ''' Only the stored flag lives here. Nothing in this class touches system startup entries.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property chkWindowsStartup As Boolean
        Get
            Return CBool(Me("chkWindowsStartup"))
        End Get
        Set(value As Boolean)
            Me("chkWindowsStartup") = value
        End Set
    End Property

    ''' <summary>
    ''' StartBlogging reads only the Date part of this value and joins it with the time of day from
    ''' dteBlogFirstPostTime to form the first scheduled post when radStartImmediately is False.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("2000-01-01")>
    Public Property dteBlogFirstPostDate As Date
        Get
            Return CDate(Me("dteBlogFirstPostDate"))
        End Get
        Set(value As Date)
            Me("dteBlogFirstPostDate") = value
        End Set
    End Property

    ''' <summary>
    ''' Only TimeOfDay is read from this value and its date part is ignored. With the default, the
    ''' first scheduled post is at 09:00 on whatever date dteBlogFirstPostDate holds.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("2000-01-01 09:00:00")>
    Public Property dteBlogFirstPostTime As Date
        Get
            Return CDate(Me("dteBlogFirstPostTime"))
        End Get
        Set(value As Date)
            Me("dteBlogFirstPostTime") = value
        End Set
    End Property

    ''' <summary>
    ''' Held as a string despite its prefix. Callers must convert it, and an empty default will not
    ''' convert to a number.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property intMinutesLeft As String
        Get
            Return CStr(Me("intMinutesLeft"))
        End Get
        Set(value As String)
            Me("intMinutesLeft") = value
        End Set
    End Property

    ''' <summary>
    ''' InitialiseReblogScheduleScreen clears this to empty text and saves at once.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property LastBlogPostID As String
        Get
            Return CStr(Me("LastBlogPostID"))
        End Get
        Set(value As String)
            Me("LastBlogPostID") = value
        End Set
    End Property

    ''' <summary>
    ''' Because this is user-scoped, a saved user configuration overrides the default address.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("http://127.0.0.1:8080/licence/")>
    Public Property LicenceServerUrl As String
        Get
            Return CStr(Me("LicenceServerUrl"))
        End Get
        Set(value As String)
            Me("LicenceServerUrl") = value
        End Set
    End Property

    ''' <summary>
    ''' The all-time counters are digit strings. StartBlogging converts lngBlogsAllTime with CLng,
    ''' adds one and stores it back, so a non-numeric stored value makes that conversion throw.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("0")>
    Public Property lngBlogsAllTime As String
        Get
            Return CStr(Me("lngBlogsAllTime"))
        End Get
        Set(value As String)
            Me("lngBlogsAllTime") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("0")>
    Public Property lngFollowsAllTime As String
        Get
            Return CStr(Me("lngFollowsAllTime"))
        End Get
        Set(value As String)
            Me("lngFollowsAllTime") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("0")>
    Public Property lngReblogsAllTime As String
        Get
            Return CStr(Me("lngReblogsAllTime"))
        End Get
        Set(value As String)
            Me("lngReblogsAllTime") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("0")>
    Public Property lngUnfollowsAllTime As String
        Get
            Return CStr(Me("lngUnfollowsAllTime"))
        End Get
        Set(value As String)
            Me("lngUnfollowsAllTime") = value
        End Set
    End Property

    ''' <summary>
    ''' radSchedulingOff and radSchedulingOn are independent settings with defaults True and False.
    ''' Nothing here keeps exactly one of them True.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property radSchedulingOff As Boolean
        Get
            Return CBool(Me("radSchedulingOff"))
        End Get
        Set(value As Boolean)
            Me("radSchedulingOff") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property radSchedulingOn As Boolean
        Get
            Return CBool(Me("radSchedulingOn"))
        End Get
        Set(value As Boolean)
            Me("radSchedulingOn") = value
        End Set
    End Property

    ''' <summary>
    ''' Same pairing as the scheduling flags: radScrapePosts defaults True, radScrapeUsernames
    ''' defaults False, and nothing here keeps them exclusive.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property radScrapePosts As Boolean
        Get
            Return CBool(Me("radScrapePosts"))
        End Get
        Set(value As Boolean)
            Me("radScrapePosts") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property radScrapeUsernames As Boolean
        Get
            Return CBool(Me("radScrapeUsernames"))
        End Get
        Set(value As Boolean)
            Me("radScrapeUsernames") = value
        End Set
    End Property

    ''' <summary>
    ''' When True, StartBlogging posts the first queue item with the now keyword instead of at the
    ''' stored first post date and time.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("True")>
    Public Property radStartImmediately As Boolean
        Get
            Return CBool(Me("radStartImmediately"))
        End Get
        Set(value As Boolean)
            Me("radStartImmediately") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property setUpgraded As Boolean
        Get
            Return CBool(Me("setUpgraded"))
        End Get
        Set(value As Boolean)
            Me("setUpgraded") = value
        End Set
    End Property

    ''' <summary>
    ''' Empty by default. LicenseValidator reads its keys from the licensing library, not from this
    ''' setting.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property strLicenceKey As String
        Get
            Return CStr(Me("strLicenceKey"))
        End Get
        Set(value As String)
            Me("strLicenceKey") = value
        End Set
    End Property

    ''' <summary>
    ''' StartBlogging converts this with CDbl and adds it in the unit chosen by
    ''' cboBlogIntervalTimescale. With 60 and Minutes, consecutive posts are scheduled one hour
    ''' apart.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("60")>
    Public Property txtBlogInterval As String
        Get
            Return CStr(Me("txtBlogInterval"))
        End Get
        Set(value As String)
            Me("txtBlogInterval") = value
        End Set
    End Property

    ''' <summary>
    ''' StartBlogging reads the form's text box of the same name, not this setting. It resets that
    ''' box to 100 when the box holds the default value, more than 8 characters or non-numeric text.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("10")>
    Public Property txtBlogTotalPosts As String
        Get
            Return CStr(Me("txtBlogTotalPosts"))
        End Get
        Set(value As String)
            Me("txtBlogTotalPosts") = value
        End Set
    End Property

    ''' <summary>
    ''' The break counts are digit strings, 50 and 10 by default. Converting and applying them is
    ''' left to the caller.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtBreakActions As String
        Get
            Return CStr(Me("txtBreakActions"))
        End Get
        Set(value As String)
            Me("txtBreakActions") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("10")>
    Public Property txtBreakMinutes As String
        Get
            Return CStr(Me("txtBreakMinutes"))
        End Get
        Set(value As String)
            Me("txtBreakMinutes") = value
        End Set
    End Property

    ''' <summary>
    ''' Each SendAmount setting defaults to 50, and each Target setting to empty text. Both are
    ''' strings that callers convert or check themselves.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtCommentsSendAmount As String
        Get
            Return CStr(Me("txtCommentsSendAmount"))
        End Get
        Set(value As String)
            Me("txtCommentsSendAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtCommentTarget As String
        Get
            Return CStr(Me("txtCommentTarget"))
        End Get
        Set(value As String)
            Me("txtCommentTarget") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtFollowSendAmount As String
        Get
            Return CStr(Me("txtFollowSendAmount"))
        End Get
        Set(value As String)
            Me("txtFollowSendAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtFollowTarget As String
        Get
            Return CStr(Me("txtFollowTarget"))
        End Get
        Set(value As String)
            Me("txtFollowTarget") = value
        End Set
    End Property

    ''' <summary>
    ''' txtInterval and txtInterval2 default to 60 and 120. Nothing here checks that the first stays
    ''' below the second.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("60")>
    Public Property txtInterval As String
        Get
            Return CStr(Me("txtInterval"))
        End Get
        Set(value As String)
            Me("txtInterval") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("120")>
    Public Property txtInterval2 As String
        Get
            Return CStr(Me("txtInterval2"))
        End Get
        Set(value As String)
            Me("txtInterval2") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtLikeSendAmount As String
        Get
            Return CStr(Me("txtLikeSendAmount"))
        End Get
        Set(value As String)
            Me("txtLikeSendAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtLikeTarget As String
        Get
            Return CStr(Me("txtLikeTarget"))
        End Get
        Set(value As String)
            Me("txtLikeTarget") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtMessageSendAmount As String
        Get
            Return CStr(Me("txtMessageSendAmount"))
        End Get
        Set(value As String)
            Me("txtMessageSendAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtMessageTarget As String
        Get
            Return CStr(Me("txtMessageTarget"))
        End Get
        Set(value As String)
            Me("txtMessageTarget") = value
        End Set
    End Property

    ''' <summary>
    ''' A file path. Empty means none has been chosen.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtMultiActionPostsFile As String
        Get
            Return CStr(Me("txtMultiActionPostsFile"))
        End Get
        Set(value As String)
            Me("txtMultiActionPostsFile") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtReblogSendAmount As String
        Get
            Return CStr(Me("txtReblogSendAmount"))
        End Get
        Set(value As String)
            Me("txtReblogSendAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtReblogSource As String
        Get
            Return CStr(Me("txtReblogSource"))
        End Get
        Set(value As String)
            Me("txtReblogSource") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtReblogTarget As String
        Get
            Return CStr(Me("txtReblogTarget"))
        End Get
        Set(value As String)
            Me("txtReblogTarget") = value
        End Set
    End Property

    ''' <summary>
    ''' Scheduling interval, hour and minute are kept as text, so the minute default keeps its
    ''' leading zero as 00.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("60")>
    Public Property txtSchedulingInterval As String
        Get
            Return CStr(Me("txtSchedulingInterval"))
        End Get
        Set(value As String)
            Me("txtSchedulingInterval") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("12")>
    Public Property txtSchedulingStartHH As String
        Get
            Return CStr(Me("txtSchedulingStartHH"))
        End Get
        Set(value As String)
            Me("txtSchedulingStartHH") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("00")>
    Public Property txtSchedulingStartMM As String
        Get
            Return CStr(Me("txtSchedulingStartMM"))
        End Get
        Set(value As String)
            Me("txtSchedulingStartMM") = value
        End Set
    End Property

    ''' <summary>
    ''' Amount for scraping, 100 by default, converted by the caller.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("100")>
    Public Property txtScrapeAmount As String
        Get
            Return CStr(Me("txtScrapeAmount"))
        End Get
        Set(value As String)
            Me("txtScrapeAmount") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtScrapeSaveToFile As String
        Get
            Return CStr(Me("txtScrapeSaveToFile"))
        End Get
        Set(value As String)
            Me("txtScrapeSaveToFile") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property txtScrapeTarget As String
        Get
            Return CStr(Me("txtScrapeTarget"))
        End Get
        Set(value As String)
            Me("txtScrapeTarget") = value
        End Set
    End Property

    ''' <summary>
    ''' Day count used alongside chkUnfollowExclude, which defaults to False.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("7")>
    Public Property txtUnfollowExcludeDays As String
        Get
            Return CStr(Me("txtUnfollowExcludeDays"))
        End Get
        Set(value As String)
            Me("txtUnfollowExcludeDays") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("50")>
    Public Property txtUnfollowSendAmount As String
        Get
            Return CStr(Me("txtUnfollowSendAmount"))
        End Get
        Set(value As String)
            Me("txtUnfollowSendAmount") = value
        End Set
    End Property

    ''' <summary>
    ''' Flag that defaults to False until it is set and saved.
    ''' </summary>
    <UserScopedSetting(), DefaultSettingValue("False")>
    Public Property WelcomeDontShowAgain As Boolean
        Get
            Return CBool(Me("WelcomeDontShowAgain"))
        End Get
        Set(value As Boolean)
            Me("WelcomeDontShowAgain") = value
        End Set
    End Property
End Class
