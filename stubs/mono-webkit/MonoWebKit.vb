' STAND-IN ENGINE, not a renderer. Mono's WinForms WebBrowser asks an engine for everything; with
' MONO_BROWSER_ENGINE=webkit it makes Mono.WebKit.WebBrowser from the assembly "mono-webkit" and casts
' it to Mono.WebBrowser.IWebBrowser. Debian ships no engine, so this one keeps the HTML it is handed,
' or fetches the page with WebClient, answers the document text, title, body and history, and raises
' the load events so that the control raises Navigated and DocumentCompleted. It draws nothing and
' lays nothing out: no mouse events, and GetElementFromPoint finds nothing.
Imports System.Collections.Generic
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions
Imports System.Threading
Imports WB = Mono.WebBrowser

Namespace Mono.WebKit

    ''' <summary>
    ''' Mono makes this class; its ProxyAttribute hands back one proxy that serves every engine
    ''' interface (browser, navigation, document, elements).
    ''' </summary>
    <Engine()>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New EngineProxy(New Page(), "browser").GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>
    ''' One browser's state: the page shown, its history and the event handlers the control added.
    ''' </summary>
    Public Class Page
        Public Html As String = Blank
        Public Url As String = "about:blank"
        Public History As New List(Of String)
        Public Position As Integer = -1
        Public Handlers As New Dictionary(Of String, [Delegate])
        Public UI As SynchronizationContext
        ' Counts the loads begun; only the latest one is shown when it finishes.
        Private Serial As Integer
        Public Const Blank As String = "<html><head></head><body></body></html>"

        Public Sub Raise(ByVal Name As String, ByVal Args As EventArgs)
            Dim Handler As [Delegate] = Nothing
            If Handlers.TryGetValue(Name, Handler) AndAlso Handler IsNot Nothing Then Handler.DynamicInvoke(Me, Args)
        End Sub

        ''' <summary>
        ''' LoadStarted at once (the control is then Loading), the rest later on the UI thread. The
        ''' address is kept at once, so that a Reload right after it does not fetch the page before.
        ''' </summary>
        Public Sub Show(ByVal Address As String, ByVal Text As String)
            Url = Address
            Html = Text
            Raise("LoadStarted", New WB.LoadStartedEventArgs(Address, ""))
            Serial += 1
            Finish(Address, Text, Serial)
        End Sub

        Private Sub Finish(ByVal Address As String, ByVal Text As String, ByVal Load As Integer)
            Dim Done As SendOrPostCallback = Sub(o)
                                                 If Load <> Serial Then Return
                                                 Url = Address
                                                 Html = Text
                                                 Raise("LoadCommited", New WB.LoadCommitedEventArgs(Address))
                                                 Raise("ProgressChanged", New WB.ProgressChangedEventArgs(100, 100))
                                                 Raise("LoadFinished", New WB.LoadFinishedEventArgs(Address))
                                             End Sub
            If UI IsNot Nothing Then UI.Post(Done, Nothing) Else ThreadPool.QueueUserWorkItem(Sub(o) Done(o))
        End Sub

        ''' <summary>
        ''' Fetches Address off the UI thread; a failure becomes an error page.
        ''' </summary>
        Public Sub Go(ByVal Address As String, ByVal AddToHistory As Boolean)
            If AddToHistory Then
                If Position < History.Count - 1 Then History.RemoveRange(Position + 1, History.Count - Position - 1)
                History.Add(Address)
                Position = History.Count - 1
            End If
            Raise("LoadStarted", New WB.LoadStartedEventArgs(Address, ""))
            Serial += 1
            Dim Load As Integer = Serial
            ThreadPool.QueueUserWorkItem(Sub(o)
                                             Dim Text As String = Blank
                                             Try
                                                 If Address <> "about:blank" Then
                                                     Using wc As New WebClient()
                                                         wc.Encoding = System.Text.Encoding.UTF8
                                                         Text = wc.DownloadString(Address)
                                                     End Using
                                                 End If
                                             Catch ex As Exception
                                                 Text = "<html><head><title>Error</title></head><body>" & WebUtility.HtmlEncode(ex.Message) & "</body></html>"
                                             End Try
                                             Finish(Address, Text, Load)
                                         End Sub)
        End Sub

        Public Function Tag(ByVal Name As String) As String
            Dim m As Match = Regex.Match(Html, "<" & Name & "[^>]*>(.*?)</" & Name & ">", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return If(m.Success, m.Groups(1).Value, "")
        End Function
    End Class

    ''' <summary>
    ''' Answers each call by the member's name and the kind of object it stands for.
    ''' </summary>
    Public Class EngineProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly State As Page
        Private ReadOnly Kind As String

        Public Sub New(ByVal State As Page, ByVal Kind As String)
            MyBase.New(GetType(MarshalByRefObject))
            Me.State = State
            Me.Kind = Kind
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then Return New ConstructionResponse(Nothing, Nothing)
            Dim Call_ As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Dim Result As Object
            Try
                Result = Answer(Call_.MethodName, Call_.Args)
            Catch ex As Exception
                Return New ReturnMessage(ex, Call_)
            End Try
            Dim Method As MethodInfo = TryCast(Call_.MethodBase, MethodInfo)
            If Result Is Nothing AndAlso Method IsNot Nothing AndAlso Method.ReturnType.IsValueType AndAlso Method.ReturnType IsNot GetType(Void) Then
                Result = Activator.CreateInstance(Method.ReturnType)
            End If
            Return New ReturnMessage(Result, Nothing, 0, Nothing, Call_)
        End Function

        Private Function Child(ByVal Kind As String) As Object
            Return New EngineProxy(State, Kind).GetTransparentProxy()
        End Function

        Private Function Answer(ByVal Name As String, ByVal Args As Object()) As Object
            If Name.StartsWith("add_") OrElse Name.StartsWith("remove_") Then
                If Kind = "browser" Then
                    Dim EventName As String = Name.Substring(Name.IndexOf("_"c) + 1)
                    Dim Current As [Delegate] = Nothing
                    State.Handlers.TryGetValue(EventName, Current)
                    State.Handlers(EventName) = If(Name.StartsWith("add_"), [Delegate].Combine(Current, CType(Args(0), [Delegate])), [Delegate].Remove(Current, CType(Args(0), [Delegate])))
                End If
                Return Nothing
            End If
            Select Case Name
                Case "Equals" : Return Object.ReferenceEquals(GetTransparentProxy(), Args(0))
                Case "GetHashCode" : Return Kind.GetHashCode()
                Case "ToString" : Return "Mono.WebKit." & Kind
            End Select
            Select Case Kind & "." & Name
                Case "browser.Load"
                    State.UI = If(SynchronizationContext.Current, New System.Windows.Forms.WindowsFormsSynchronizationContext())
                    ' Mono's WebBrowser.DocumentTitle stays "" until Document was read once per page, and
                    ' the control never raises DocumentTitleChanged, CanGoBackChanged or
                    ' CanGoForwardChanged itself: do that when a page completes.
                    Dim Host As System.Windows.Forms.WebBrowser = TryCast(System.Windows.Forms.Control.FromHandle(CType(Args(0), IntPtr)), System.Windows.Forms.WebBrowser)
                    If Host IsNot Nothing Then AddHandler Host.DocumentCompleted, Sub(o, e)
                                                                                     Host.Document.GetHashCode()
                                                                                     For Each Changed As String In {"OnDocumentTitleChanged", "OnCanGoBackChanged", "OnCanGoForwardChanged"}
                                                                                         GetType(System.Windows.Forms.WebBrowser).GetMethod(Changed, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Host, {EventArgs.Empty})
                                                                                     Next
                                                                                 End Sub
                    Return True
                Case "browser.get_Initialized" : Return True
                Case "browser.get_Document", "window.get_Document" : Return Child("document")
                Case "browser.get_Navigation" : Return Child("navigation")
                Case "browser.get_Window" : Return Child("window")
                Case "browser.Render"
                    If TypeOf Args(0) Is Byte() Then State.Show("about:blank", System.Text.Encoding.UTF8.GetString(CType(Args(0), Byte()))) Else State.Show("about:blank", CStr(Args(0)))
                Case "document.get_DocumentElement" : Return Child("html")
                Case "document.get_Body" : Return Child("body")
                Case "document.get_Title" : Return State.Tag("title")
                Case "document.get_Url" : Return State.Url
                Case "html.get_OuterHTML", "html.get_InnerHTML", "body.get_OuterHTML" : Return State.Html
                Case "html.set_OuterHTML", "document.Write" : State.Show("about:blank", CStr(Args(0)))
                Case "body.get_InnerHTML" : Return State.Tag("body")
                Case "html.get_TagName", "body.get_TagName" : Return Kind.ToUpperInvariant()
                Case "navigation.Go"
                    If TypeOf Args(0) Is String Then State.Go(CStr(Args(0)), True)
                Case "navigation.get_CanGoBack" : Return State.Position > 0
                Case "navigation.get_CanGoForward" : Return State.Position < State.History.Count - 1
                Case "navigation.get_HistoryCount" : Return State.History.Count
                Case "navigation.Back"
                    If State.Position <= 0 Then Return False
                    State.Position -= 1
                    State.Go(State.History(State.Position), False)
                    Return True
                Case "navigation.Forward"
                    If State.Position >= State.History.Count - 1 Then Return False
                    State.Position += 1
                    State.Go(State.History(State.Position), False)
                    Return True
                Case "navigation.Reload"
                    ' Mono's control also reloads whenever its form is enabled again (after every modal
                    ' dialog); a page given as text is left as it is shown.
                    If State.Url <> "about:blank" Then State.Go(State.Url, False)
                Case "navigation.Home" : State.Go("about:blank", True)
            End Select
            Return Nothing
        End Function
    End Class
End Namespace
