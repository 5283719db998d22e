// The class that Mono.WebBrowser.Manager creates for MONO_BROWSER_ENGINE=webkit: the stand-in engine of
// stubs/webkit-engine (Visual Basic) as an IWebBrowser. It is C# only because Visual Basic can't declare
// CreateNewWindow, an event whose handler returns a value.
namespace Mono.WebKit
{
    public class WebBrowser : Engine, Mono.WebBrowser.IWebBrowser
    {
        public event Mono.WebBrowser.CreateNewWindowEventHandler CreateNewWindow;
    }
}
