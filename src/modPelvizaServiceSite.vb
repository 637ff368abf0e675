''' <summary>
''' Builds help and support page addresses by joining a fixed site base and a jump path with either
''' the running assembly's name plus an optional subpage or a shared underscore-prefixed name, and
''' can open one with the system's default handler.
''' </summary>
Module modPelvizaServiceSite

    ' -- モジュールレベルで使用される変数 --
    Private mServiceSiteBase As String = "https://www.service-site.example/"
    Private mJumpLinkBase As String = "jump/"

    Public Enum ServiceLinkType
        BlogTop
        Information
        OnlineManual
        License
        History
        Donate
        Payment
    End Enum

    'サービスサイトダウンロードページのNavigateURL
    Public Function GetNavigateURL(LinkType As ServiceLinkType) As String
        ' BlogTop has no case of its own and, like any unlisted value, goes to the _top page.
        Select Case LinkType
            Case ServiceLinkType.Information : Return mServiceSiteBase & mJumpLinkBase & My.Application.Info.AssemblyName
            Case ServiceLinkType.OnlineManual : Return mServiceSiteBase & mJumpLinkBase & My.Application.Info.AssemblyName & "/manual"
            Case ServiceLinkType.License : Return mServiceSiteBase & mJumpLinkBase & My.Application.Info.AssemblyName & "/license"
            Case ServiceLinkType.History : Return mServiceSiteBase & mJumpLinkBase & My.Application.Info.AssemblyName & "/history"
            Case ServiceLinkType.Donate : Return mServiceSiteBase & mJumpLinkBase & "_donate"
            Case ServiceLinkType.Payment : Return mServiceSiteBase & mJumpLinkBase & "_payment"
            Case Else : Return mServiceSiteBase & mJumpLinkBase & "_top"
        End Select
    End Function

    'ブラウザでNavigateURLの表示
    Public Sub ViewNavigateURL(LinkType As ServiceLinkType)
        ' Process.Start is given the address itself, leaving it to the shell to pick the program.
        Process.Start(GetNavigateURL(LinkType))
    End Sub

End Module
