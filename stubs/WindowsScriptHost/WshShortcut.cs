// Stands in for the Windows Script Host shortcut object of IWshRuntimeLibrary (IWshShortcut; COM, not served)
// that the setup (008) creates and reads. Own code written from the callers: a shortcut is a small text file
// in the .desktop style at FullName (the ".lnk" name the caller gives), holding the target, arguments,
// working directory, icon and description; Save writes it, opening an existing file reads it back.
using System;
using System.IO;
using System.Text;

namespace IWshRuntimeLibrary
{
    public interface IWshShortcut
    {
        string FullName { get; }
        string TargetPath { get; set; }
        string Arguments { get; set; }
        string WorkingDirectory { get; set; }
        string IconLocation { get; set; }
        string Description { get; set; }
        void Save();
    }

    internal sealed class WshShortcut : IWshShortcut
    {
        private const string Header = "[Desktop Entry]";

        public WshShortcut(string fullName)
        {
            FullName = Path.GetFullPath(fullName);
            TargetPath = Arguments = WorkingDirectory = IconLocation = Description = "";
            if (File.Exists(FullName)) Load();
        }

        public string FullName { get; }
        public string TargetPath { get; set; }
        public string Arguments { get; set; }
        public string WorkingDirectory { get; set; }
        public string IconLocation { get; set; }
        public string Description { get; set; }

        public void Save()
        {
            var text = new StringBuilder();
            text.AppendLine(Header);
            text.AppendLine("Type=Application");
            text.AppendLine("Name=" + Path.GetFileNameWithoutExtension(FullName));
            text.AppendLine("Exec=" + (TargetPath + " " + Arguments).Trim());
            text.AppendLine("TargetPath=" + TargetPath);
            text.AppendLine("Arguments=" + Arguments);
            text.AppendLine("Path=" + WorkingDirectory);
            text.AppendLine("Icon=" + IconLocation);
            text.AppendLine("Comment=" + Description);
            Directory.CreateDirectory(Path.GetDirectoryName(FullName));
            File.WriteAllText(FullName, text.ToString(), new UTF8Encoding(false));
        }

        private void Load()
        {
            foreach (var line in File.ReadAllLines(FullName))
            {
                int eq = line.IndexOf('=');
                if (eq < 0) continue;
                string value = line.Substring(eq + 1);
                switch (line.Substring(0, eq))
                {
                    case "TargetPath": TargetPath = value; break;
                    case "Arguments": Arguments = value; break;
                    case "Path": WorkingDirectory = value; break;
                    case "Icon": IconLocation = value; break;
                    case "Comment": Description = value; break;
                }
            }
        }
    }
}
