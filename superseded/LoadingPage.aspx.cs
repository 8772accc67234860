/*
 * Decodes the Page query value into a URL, accepts it only if it resolves to http(s) on the
 * request's host, and emits a script whose LoadPage function navigates there.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;


public class Attendance_LoadingPage : System.Web.UI.Page
{
    protected Literal Literal1;

    public Attendance_LoadingPage()
    {
        this.Load += new EventHandler(Page_Load);
    }

    protected void Page_Load(object sender, EventArgs e)
    {
        string mstrLinkPage = Request.QueryString["Page"] ?? string.Empty;
        // Braces and brackets stand in for ?, & and =, e.g. a.aspx{id[5}x[1 becomes
        // a.aspx?id=5&x=1.
        mstrLinkPage = mstrLinkPage.Replace("{", "?");
        mstrLinkPage = mstrLinkPage.Replace("}", "&");
        mstrLinkPage = mstrLinkPage.Replace("[", "=");
        mstrLinkPage = mstrLinkPage.Replace("''", "");
        mstrLinkPage = ResolveLocalTarget(mstrLinkPage);

        Literal1.Text = "<script type=\"text/javascript\">\r\n";
        Literal1.Text = Literal1.Text + "function LoadPage() { \r\n";
        // Encoding keeps quotes in the URL from ending the single-quoted script string.
        Literal1.Text = Literal1.Text + "window.location.href = '" + HttpUtility.JavaScriptStringEncode(mstrLinkPage) + "';\r\n";
        Literal1.Text = Literal1.Text + "} \r\n";
        Literal1.Text = Literal1.Text + "</script>";
    }

    private string ResolveLocalTarget(string url)
    {
        Uri target;
        // Relative targets resolve against the current request; unparsable, non-http(s) or
        // other-host targets fall back to the application root.
        if (!string.IsNullOrEmpty(url)
            && Uri.TryCreate(Request.Url, url, out target)
            && (target.Scheme == Uri.UriSchemeHttp || target.Scheme == Uri.UriSchemeHttps)
            && string.Equals(target.Host, Request.Url.Host, StringComparison.OrdinalIgnoreCase))
        {
            return target.AbsoluteUri;
        }
        return ResolveUrl("~/");
    }
}
