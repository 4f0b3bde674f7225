// Stands in for the Windows Script Host shell object of IWshRuntimeLibrary (COM, wshom.ocx; not served):
// IWshShell3 with CreateShortcut and SpecialFolders, as the setup (008) calls them. Own code written from
// the callers: CreateShortcut opens the shortcut file at the given path (reading it when it exists),
// SpecialFolders maps the WSH folder names onto Environment.SpecialFolder.
using System;
using System.Collections.Generic;

namespace IWshRuntimeLibrary
{
    public interface IWshShell3
    {
        IWshCollection SpecialFolders { get; }
        object CreateShortcut(string PathLink);
    }

    public interface IWshCollection
    {
        object Item(ref object Index);
    }

    /// <summary>The creatable shell object under the name the interop assembly gives it.</summary>
    public class IWshShell_ClassClass : IWshShell3
    {
        public IWshCollection SpecialFolders { get; } = new WshSpecialFolders();

        public object CreateShortcut(string PathLink)
        {
            return new WshShortcut(PathLink);
        }
    }

    internal sealed class WshSpecialFolders : IWshCollection
    {
        private static readonly Dictionary<string, Environment.SpecialFolder> Names =
            new Dictionary<string, Environment.SpecialFolder>(StringComparer.OrdinalIgnoreCase)
            {
                { "AllUsersDesktop", Environment.SpecialFolder.CommonDesktopDirectory },
                { "AllUsersPrograms", Environment.SpecialFolder.CommonPrograms },
                { "AllUsersStartMenu", Environment.SpecialFolder.CommonStartMenu },
                { "Desktop", Environment.SpecialFolder.DesktopDirectory },
                { "Programs", Environment.SpecialFolder.Programs },
                { "StartMenu", Environment.SpecialFolder.StartMenu },
            };

        // WSH answers an unknown name with an empty string.
        public object Item(ref object Index)
        {
            return Names.TryGetValue(Convert.ToString(Index), out var folder) ? Environment.GetFolderPath(folder) : "";
        }
    }
}
