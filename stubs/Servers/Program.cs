// Stand-in for the online locker (sign-in, account checks, upload, send to phone, latest version, request look-up) and the conversion service (new request IDs).
// Run: mono LockerServer.exe [lockerPort=80] [conversionPort=5050] [dataFolder=./lockerdata]; accounts from accounts.txt and the latest version from version.txt beside the exe.
// Every account answers unpaid (plan 1). Tests only: GET /stand-in/setpaid?u=USER on the locker port, from this machine, makes USER paid (plan 3) until the server stops.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

static class Program
{
    static readonly Encoding Raw = Encoding.GetEncoding(28591);
    static readonly HashSet<string> Paid = new HashSet<string>();
    static readonly object Gate = new object();
    static string Data;

    static void Main(string[] args)
    {
        Data = Path.GetFullPath(args.Length > 2 ? args[2] : "lockerdata");
        Directory.CreateDirectory(Data);
        new Thread(() => Serve(args.Length > 1 ? int.Parse(args[1]) : 5050, false)).Start();
        Serve(args.Length > 0 ? int.Parse(args[0]) : 80, true);
    }

    static void Serve(int port, bool locker)
    {
        var l = new TcpListener(IPAddress.Any, port);
        l.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
        l.Start();
        Console.WriteLine("listening on " + port + ", data " + Data);
        while (true)
        {
            var c = l.AcceptTcpClient();
            ThreadPool.QueueUserWorkItem(_ => Handle(c, locker));
        }
    }

    static void Handle(TcpClient c, bool locker)
    {
        try
        {
            using (c)
            {
                var s = c.GetStream();
                string head = "";
                for (int b; !head.EndsWith("\r\n\r\n") && (b = s.ReadByte()) >= 0;) head += (char)b;
                int sp = head.IndexOf(' '), end = head.LastIndexOf(" HTTP/", head.IndexOf("\r\n"));
                if (sp < 0 || end <= sp) return;
                string target = head.Substring(sp + 1, end - sp - 1);
                var cl = Regex.Match(head, @"\r\nContent-Length: *(\d+)", RegexOptions.IgnoreCase);
                var body = new byte[cl.Success ? int.Parse(cl.Groups[1].Value) : 0];
                int got = 0;
                for (int n; got < body.Length && (n = s.Read(body, got, body.Length - got)) > 0;) got += n;
                if (got < body.Length) return;
                Console.WriteLine((locker ? "locker " : "conversion ") + head.Substring(0, end));
                var q = target.Substring(target.IndexOf('?') + 1).Split('&').Select(p => p.Split(new[] { '=' }, 2))
                    .GroupBy(p => p[0]).ToDictionary(g => g.Key, g => Uri.UnescapeDataString((g.First().Length > 1 ? g.First()[1] : "").Replace('+', ' ')));
                // The conversion service is a name-based host: it answers only for its own names.
                string reply = locker ? Locker(target.Split('?')[0], k => q.TryGetValue(k, out var v) ? v : "", head, body,
                    IPAddress.IsLoopback(((IPEndPoint)c.Client.RemoteEndPoint).Address))
                    : Regex.IsMatch(head, @"\r\nHost: *(conversion-server|convert\.mediaserver)\.example\r\n", RegexOptions.IgnoreCase) ? Conversion(target) : null;
                var r = Raw.GetBytes("HTTP/1.1 " + (reply == null ? "404 Not Found" : "200 OK") + "\r\nContent-Type: text/plain\r\nContent-Length: "
                    + (reply ?? "").Length + "\r\nConnection: close\r\n\r\n" + reply);
                s.Write(r, 0, r.Length);
            }
        }
        catch (Exception e) { Console.WriteLine(e.Message); }
    }

    static string Locker(string path, Func<string, string> q, string head, byte[] body, bool local)
    {
        string u = q("user") != "" ? q("user") : q("u");
        switch (path)
        {
            case "/mediastudio/usercheck.php":
                return Pass(u) != null && Pass(u) == q("pass") ? "OK " + Plan(u) + " free 0" : "ERROR invalid user name or password";
            case "/mediastudio/userupdate.php":
                if (Pass(u) == null || Md5(u + Pass(u) + "SALT_PLACEHOLDER") != q("s")) return "ERROR invalid login";
                if (q("a") == "dfc") return Plan(u) > 2 ? "OK" : "ERROR free edition: no free sends left, please upgrade";
                return q("a") == "spn" ? "OK" : null;
            case "/admin.php":
                return Upload(head, body);
            case "/mediastudio/sendtophone_pic.php":
                Log("sendtophone.log", u + " " + q("phone") + " " + q("file"));
                return "picture " + q("file") + " sent to " + q("phone");
            case "/mediastudio/version.php":
                return File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")).Last(l => !l.StartsWith("#"));
            case "/mediastudio/requestid.php":
                lock (Gate) return (File.Exists(Path.Combine(Data, "conversion.log")) ? File.ReadAllLines(Path.Combine(Data, "conversion.log")) : new string[0])
                    .Where(l => l.Split(' ')[0] == q("id")).Select(l => "request " + l).FirstOrDefault() ?? "ERROR no request " + q("id");
            case "/stand-in/setpaid":
                if (!local || Pass(u) == null) return null;
                lock (Paid) Paid.Add(u);
                return "OK " + u + " paid";
        }
        return null;
    }

    static string Conversion(string target)
    {
        lock (Gate)
        {
            var log = Path.Combine(Data, "conversion.log");
            int id = 1 + (File.Exists(log) ? File.ReadAllLines(log).Length : 0);
            File.AppendAllText(log, id + " " + target + "\n");
            return "request ID%3D" + id;
        }
    }

    static string Upload(string head, byte[] body)
    {
        // Multipart form data: each delimiter is CRLF "--" boundary (the first may open the body without the CRLF);
        // the body ends with the closing delimiter, the boundary followed by "--".
        string delim = "\r\n--" + Regex.Match(head, @"boundary=(\S+)").Groups[1].Value, user = "", name = null, data = null;
        var parts = ("\r\n" + Raw.GetString(body)).Split(new[] { delim }, StringSplitOptions.None);
        if (!parts.Last().StartsWith("--")) return "ERROR unterminated form data";
        foreach (var part in parts.Take(parts.Length - 1))
        {
            int h = part.IndexOf("\r\n\r\n");
            if (h < 0) continue;
            var fn = Regex.Match(part.Substring(0, h), "filename=\"([^\"]*)\"");
            if (fn.Success) { name = Path.GetFileName(fn.Groups[1].Value); data = part.Substring(h + 4); }
            else if (part.Substring(0, h).Contains("name=\"up_username\"")) user = part.Substring(h + 4).TrimEnd('\r', '\n');
        }
        if (name == null || user == "") return "ERROR no file";
        Directory.CreateDirectory(Path.Combine(Data, user));
        File.WriteAllBytes(Path.Combine(Data, user, name), Raw.GetBytes(data));
        return "OK " + name + " stored";
    }

    static string Pass(string u) => File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"))
        .Select(l => l.Split((char[])null, StringSplitOptions.RemoveEmptyEntries)).Where(f => f.Length > 1 && f[0] == u).Select(f => f[1]).FirstOrDefault();

    static int Plan(string u) { lock (Paid) return Paid.Contains(u) ? 3 : 1; }

    static string Md5(string t) => string.Concat(MD5.Create().ComputeHash(Encoding.Default.GetBytes(t)).Select(b => b.ToString("x2")));

    static void Log(string file, string line)
    {
        lock (Gate) File.AppendAllText(Path.Combine(Data, file), DateTime.Now.ToString("s") + " " + line + "\n");
    }
}
