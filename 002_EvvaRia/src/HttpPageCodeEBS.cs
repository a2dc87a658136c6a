/*
 * Downloads a web page with an HTTP GET sent with fixed browser-style headers and returns the body
 * decoded as UTF-8. Any exception is caught and its message is returned in place of the page, so a
 * failure reaches the caller as ordinary text.
 */
using System;
using System.Net;
using System.Text;
using System.IO;
using System.Windows.Forms;

namespace EvvaRia
{
    internal class HttpPageCodeEBS
    {
        public string Code(string PageWeb)
        {
            try
            {
                // An empty WebProxy has no address, so the request connects directly instead of
                // going through the system proxy.
                WebProxy myProxy = new WebProxy();
                HttpWebRequest Req = (HttpWebRequest)WebRequest.Create(PageWeb);
                Req.Proxy = myProxy;
                Req.KeepAlive = true;
                Req.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 6.0; es-ES; rv:1.9.1.2) Gecko/20090729 Firefox/3.5.2 (.NET CLR 3.5.30729)";
                Req.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8";
                Req.ContentType = "text/html; charset=UTF-8";
                Req.Headers.Set(HttpRequestHeader.AcceptLanguage, "es-es,es;q=0.8,en-us;q=0.5,en;q=0.3");
                Req.Headers.Set(HttpRequestHeader.KeepAlive, "300");
                StringBuilder TheHTMLSource = new StringBuilder("");
                WebResponse myResp = Req.GetResponse();
                StreamReader sr = new StreamReader(myResp.GetResponseStream(), Encoding.UTF8);
                string line = "";
                // The first line is added bare and each later line gets a CRLF before it, so a
                // body "a\nb\n" comes back as "a\r\nb" with no trailing newline.
                line = sr.ReadLine();
                if (line != null) { TheHTMLSource.Append(line); }
                while (line != null)
                {
                    line = sr.ReadLine();
                    if (line != null) { TheHTMLSource.Append("\r\n" + line); }
                }
                sr.Close();
                return TheHTMLSource.ToString();
            }
            catch (Exception ex)
            {
                return ex.Message;
            }
        }
    }


    
}
