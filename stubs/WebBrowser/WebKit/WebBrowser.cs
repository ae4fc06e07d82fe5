// Stand-in browser engine: the class that Mono's WebBrowser control creates from the assembly mono-webkit
// when MONO_BROWSER_ENGINE=webkit. All its work is the Visual Basic Engine's (../WebBrowser.vb), whose public
// members answer Mono.WebBrowser.IWebBrowser. This one member is C# because Visual Basic cannot declare
// an event whose delegate returns a value (BC31084); no new window is ever opened.
namespace Mono.WebKit
{
    public class WebBrowser : Engine, Mono.WebBrowser.IWebBrowser
    {
        public event Mono.WebBrowser.CreateNewWindowEventHandler CreateNewWindow { add { } remove { } }
    }
}
