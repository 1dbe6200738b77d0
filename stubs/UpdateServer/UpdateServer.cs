// Stand-in for the maker's online update server (not here): serves the update lists (maj\fichelive*.dat) and the
// files (imgmaj\...) from a folder; the program's WebClient reaches it through http_proxy=http://127.0.0.1:PORT.
// usage: mono UpdateServer.exe PORT FOLDER
using System;
using System.IO;
using System.Net;

class UpdateServer
{
    static void Main(string[] args)
    {
        var l = new HttpListener();
        l.Prefixes.Add("http://+:" + args[0] + "/");
        l.Start();
        while (true)
        {
            var c = l.GetContext();
            string f = Path.Combine(args[1], Uri.UnescapeDataString(c.Request.Url.AbsolutePath).TrimStart('/'));
            if (File.Exists(f))
            {
                byte[] b = File.ReadAllBytes(f);
                c.Response.OutputStream.Write(b, 0, b.Length);
            }
            else c.Response.StatusCode = 404;
            c.Response.Close();
        }
    }
}
