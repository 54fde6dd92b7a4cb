// Stand-in for the CD drive helper program mpfcd.exe: one drive whose disc is the folder of WAV tracks named by BRILATIA_CD_DIR.
using System;
using System.IO;
using System.Linq;

static class Program
{
    static string Dir => Environment.GetEnvironmentVariable("BRILATIA_CD_DIR") ?? "";

    static string[] Tracks() => Directory.Exists(Dir)
        ? Directory.GetFiles(Dir).Where(f => Path.GetExtension(f).ToLower() == ".wav").OrderBy(f => f, StringComparer.Ordinal).ToArray()
        : new string[0];

    static void Main(string[] args)
    {
        if (args[1] == "drives")
            Console.WriteLine("0 D: CD-ROM drive [WAV folder]");
        else if (args[0] == "-list")
        {
            var t = Tracks();
            Console.WriteLine(t.Length);
            if (t.Length == 0) return;
            var tf = Path.Combine(Dir, "title.txt");
            Console.WriteLine("DTITLE=" + (File.Exists(tf) ? File.ReadAllLines(tf)[0].Trim() : Path.GetFileName(Dir.TrimEnd('/'))));
            for (int i = 0; i < t.Length; i++)
                Console.WriteLine("TTITLE" + i + "=" + Path.GetFileNameWithoutExtension(t[i]));
        }
        else
        {
            var data = File.ReadAllBytes(Tracks()[int.Parse(args[2])]);
            int left = data.Length / 2352;
            Console.WriteLine("SECTORS TOTAL=" + left);
            using (var o = File.Create(args[3].Replace('\\', '/')))
                for (int p = 0, n; p < data.Length; p += n)
                {
                    n = left > 75 ? 2352 * 75 : data.Length - p;
                    o.Write(data, p, n);
                    left = Math.Max(0, left - 75);
                    Console.WriteLine("SECTORS LEFT:" + left);
                }
        }
    }
}
