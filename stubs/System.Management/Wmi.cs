// Stand-in for Windows WMI (System.Management): answers "SELECT * FROM <class>" for the classes
// 006's MachineInfo reads (Win32_BIOS, Win32_BaseBoard, Win32_OperatingSystem, Win32_DiskDrive)
// from the machine's own data under /sys, /etc and /proc. A value the machine does not tell is null.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;

[assembly: System.Reflection.AssemblyVersion("4.0.0.0")]

namespace System.Management
{
    public class ManagementObjectSearcher : System.ComponentModel.Component
    {
        private readonly string className;

        public ManagementObjectSearcher(string queryString)
        {
            // The class name is taken as the query's last word. The real searcher parses the whole
            // WQL query, so a WHERE clause or a property list has no effect here.
            className = queryString.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).Last();
        }

        public ManagementObjectCollection Get()
        {
            return new ManagementObjectCollection(Machine.Query(className));
        }
    }

    public class ManagementObjectCollection : IEnumerable
    {
        private readonly List<ManagementObject> items;

        internal ManagementObjectCollection(List<ManagementObject> items) { this.items = items; }

        public ManagementObjectEnumerator GetEnumerator() { return new ManagementObjectEnumerator(items); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

        public class ManagementObjectEnumerator : IEnumerator, IDisposable   // For Each disposes it
        {
            private readonly List<ManagementObject> items;
            private int index = -1;

            internal ManagementObjectEnumerator(List<ManagementObject> items) { this.items = items; }

            public ManagementBaseObject Current { get { return items[index]; } }
            object IEnumerator.Current { get { return Current; } }
            public bool MoveNext() { return ++index < items.Count; }
            public void Reset() { index = -1; }
            public void Dispose() { }
        }
    }

    public class ManagementBaseObject : System.ComponentModel.Component
    {
        internal readonly Dictionary<string, object> Properties = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public object this[string propertyName]
        {
            // An unknown property name gives null in this stub, while System.Management throws a
            // ManagementException.
            get { object v; return Properties.TryGetValue(propertyName, out v) ? v : null; }
            set { Properties[propertyName] = value; }
        }
    }

    public class ManagementObject : ManagementBaseObject
    {
    }

    internal static class Machine
    {
        private static string Read(string path)
        {
            try { return File.Exists(path) ? File.ReadAllText(path).Trim() : null; }
            catch (Exception) { return null; }   // e.g. serial numbers only root may read
        }

        private static string Dmi(string name) { return Read("/sys/class/dmi/id/" + name); }

        private static string OsRelease(string key)
        {
            var text = Read("/etc/os-release") ?? "";
            foreach (var line in text.Split('\n'))
                if (line.StartsWith(key + "=")) return line.Substring(key.Length + 1).Trim('"');
            return null;
        }

        private static ManagementObject Object(params object[] pairs)
        {
            var o = new ManagementObject();
            for (int i = 0; i < pairs.Length; i += 2) o[(string)pairs[i]] = pairs[i + 1];
            return o;
        }

        internal static List<ManagementObject> Query(string className)
        {
            var list = new List<ManagementObject>();
            // A class not listed here gives an empty collection, while real WMI throws a
            // ManagementException for an invalid class.
            switch (className.ToUpperInvariant())
            {
                case "WIN32_BIOS":
                    var version = Dmi("bios_version");
                    list.Add(Object("Name", version, "Caption", version, "SerialNumber", Dmi("product_serial"),
                        "SMBIOSBIOSVersion", version, "SMBIOSMajorVersion", null, "SMBIOSMinorVersion", null,
                        "Version", Dmi("bios_vendor")));
                    break;
                case "WIN32_BASEBOARD":
                    list.Add(Object("SerialNumber", Dmi("board_serial")));
                    break;
                case "WIN32_OPERATINGSYSTEM":
                    var root = (Read("/proc/mounts") ?? "").Split('\n').Select(l => l.Split(' '))
                        .FirstOrDefault(f => f.Length > 1 && f[1] == "/");
                    var idFile = new FileInfo("/etc/machine-id");
                    list.Add(Object("Name", (OsRelease("PRETTY_NAME") ?? Environment.OSVersion.ToString()) + "|/|" + (root != null ? root[0] : ""),
                        "CSDVersion", null, "SerialNumber", Read("/etc/machine-id"),
                        "BootDevice", root != null ? root[0] : null,
                        "InstallDate", (idFile.Exists ? idFile.LastWriteTimeUtc : DateTime.UtcNow).ToString("yyyyMMddHHmmss") + ".000000+000",
                        "RegisteredUser", Environment.UserName, "SystemDirectory", "/usr/bin"));
                    break;
                case "WIN32_DISKDRIVE":
                    if (Directory.Exists("/sys/block"))
                        foreach (var dev in Directory.GetDirectories("/sys/block").Select(Path.GetFileName).OrderBy(d => d))
                        {
                            if (dev.StartsWith("loop") || dev.StartsWith("ram") || dev.StartsWith("zram")) continue;
                            var removable = Read("/sys/block/" + dev + "/removable") == "1";
                            list.Add(Object("DeviceID", "/dev/" + dev, "Model", Read("/sys/block/" + dev + "/device/model"),
                                "MediaType", removable ? "Removable Media" : "Fixed hard disk media"));
                        }
                    break;
            }
            return list;
        }
    }
}
