Imports System.Configuration
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' Program-wide state and the rules by which the browser window recognises the directory site's
''' listing pages. A listing page has the address site/search/name/page.html; its body marks the
''' search with he, each business with a listing block, and links every page in a pager block.
''' </summary>
Public Module modGlobal

    Public Enum EProxyOption
        NoProxy
        Secondary
        Primary
    End Enum

    Public Enum HTTPINET_STATUS
        Success
        Failure
    End Enum

    ''' <summary>
    ''' The Win32 structure that WM_COPYDATA carries between windows.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure COPYDATASTRUCT
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure

    ''' <summary>
    ''' Marker of a search page in a lowercased body.
    ''' </summary>
    Public Const he As String = "id=""search"""

    ''' <summary>
    ''' Read once from the settings when the module is first used.
    ''' </summary>
    Public m_eProxyOption As EProxyOption = CType([Enum].Parse(GetType(EProxyOption), Setting("ProxyOption", "NoProxy")), EProxyOption)
    Public m_szProxyInUseAddress As String = Setting("ProxyInUseAddress", String.Empty)
    Public m_szPrimaryProxyAddress As String = Setting("PrimaryProxyAddress", String.Empty)

    Private Function Setting(ByVal name As String, ByVal defaultValue As String) As String
        Return If(ConfigurationManager.AppSettings(name), defaultValue)
    End Function

    ''' <summary>
    ''' The site's home address, without a trailing slash.
    ''' </summary>
    Public Function gx() As String
        Return ConfigurationManager.AppSettings("SiteAddress").TrimEnd("/"c)
    End Function

    ''' <summary>
    ''' True when the lowercased body lists at least one business.
    ''' </summary>
    Public Function rp(ByVal body As String) As Boolean
        Return body.IndexOf("class=""listing""") >= 0
    End Function

    ''' <summary>
    ''' Sets n to the highest page number linked from the body's pager, or 0 when it has none.
    ''' </summary>
    Public Sub gr(ByVal body As String, ByRef n As Integer)
        Dim pager As Match = Regex.Match(body, "<div class=""pager"">(.*?)</div>", RegexOptions.Singleline)

        n = 0
        For Each link As Match In Regex.Matches(pager.Groups(1).Value, "<a href=""(\d+)\.html"">")
            n = Math.Max(n, Convert.ToInt32(link.Groups(1).Value))
        Next
    End Sub

    ''' <summary>
    ''' The page number of a listing address, or "1" when the address has none.
    ''' </summary>
    Public Function gr(ByVal address As String) As String
        Dim listing As Match = ListingMatch(address)
        Return If(listing.Success, listing.Groups(2).Value, "1")
    End Function

    ''' <summary>
    ''' The URL-decoded name of a listing address, or a row of dashes when it is no listing.
    ''' </summary>
    Public Function ro(ByVal address As String) As String
        Dim listing As Match = ListingMatch(address)
        Return If(listing.Success, HttpUtility.UrlDecode(listing.Groups(1).Value), "------")
    End Function

    Private Function ListingMatch(ByVal address As String) As Match
        Return Regex.Match(address, "/search/([^/?#]+)/(\d+)\.html")
    End Function

    ''' <summary>
    ''' The program's name and version, for window titles.
    ''' </summary>
    Public Function rn() As String
        Return Application.ProductName & " " & Application.ProductVersion
    End Function

End Module
