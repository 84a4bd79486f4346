Imports System.IO

Partial Public Class FormHome
    ''' <summary>
    ''' The last cmd.exe started by RunCMD (also the PHP built-in server); Nothing until then.
    ''' </summary>
    Public CmdProcess As Process
    ''' <summary>
    ''' Full path of the binary default-settings file, set at start-up.
    ''' </summary>
    Public Shared AppSettingPath As String = ""
    ''' <summary>
    ''' The IE browser emulation key under HKEY_CURRENT_USER, with a leading "\" so it can be
    ''' appended to the hive name.
    ''' </summary>
    Public Const BrowserKeyPath As String = "\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
    ''' <summary>
    ''' Password for the licence file and the stored trial date. A property, so it reads
    ''' VelsalorKey after that field (in another part of the class) has been set.
    ''' </summary>
    Public Shared ReadOnly Property EmmanKey As String
        Get
            Return VelsalorKey
        End Get
    End Property

    ''' <summary>
    ''' True when the publish entry f (Path relative to ProjectDir) is the file infile. Separators
    ''' and letter case are ignored.
    ''' </summary>
    Public Shared Function FilePublishMatch(f As ProjectFilePublish, infile As FileInfo) As Boolean
        Dim sep As Char = Path.DirectorySeparatorChar
        Dim fpath As String = Path.GetFullPath((ProjectDir & "/" & f.Path).Replace("\"c, "/"c).Replace("/"c, sep))
        Dim ipath As String = Path.GetFullPath(infile.FullName.Replace("\"c, "/"c).Replace("/"c, sep))
        Return String.Equals(fpath, ipath, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
