// Stand-in for System.Management (WMI) under Mono, where the framework's classes throw NotImplementedException.
// It answers "SELECT * FROM <class>" for the six Win32 classes JalroRio reads, with this machine's values taken
// from the operating system (/sys/class/dmi/id, /proc/cpuinfo, /sys/block, PCI storage controllers, /etc/os-release).
// A value the machine does not have is empty.
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace System.Management
{
    public class SelectQuery
    {
        public SelectQuery(string queryString) { QueryString = queryString; }
        public string QueryString { get; }
        /// <summary>
        /// The class name is taken as the last space-separated word of the query, so a query ending
        /// in a WHERE clause or other trailing text resolves to a wrong name here, unlike the real
        /// SelectQuery, which parses the WQL.
        /// </summary>
        internal string ClassName => QueryString.Split(' ').Last().Trim();
    }

    public class ManagementScope
    {
        public ManagementScope(string path) { Path = path; }
        public string Path { get; }
    }

    public class ManagementObjectSearcher : IDisposable
    {
        private readonly SelectQuery query;
        public ManagementObjectSearcher(SelectQuery query) { this.query = query; }
        /// <summary>
        /// The scope is ignored, so this always reads the local machine, unlike the real searcher,
        /// which connects to the namespace or remote machine that the scope names.
        /// </summary>
        public ManagementObjectSearcher(ManagementScope scope, SelectQuery query) : this(query) { }
        public ManagementObjectCollection Get() => new ManagementObjectCollection(Machine.Read(query.ClassName));
        public void Dispose() { }
    }

    public class ManagementObjectCollection : IEnumerable, IDisposable
    {
        private readonly List<ManagementObject> objects;
        internal ManagementObjectCollection(List<ManagementObject> objects) { this.objects = objects; }
        public int Count => objects.Count;
        public IEnumerator GetEnumerator() => objects.GetEnumerator();
        public void Dispose() { }
    }

    public class ManagementObject
    {
        internal ManagementObject(params string[] namesAndValues)
        {
            var list = new List<PropertyData>();
            for (int i = 0; i < namesAndValues.Length; i += 2)
                list.Add(new PropertyData(namesAndValues[i], namesAndValues[i + 1] ?? ""));
            Properties = new PropertyDataCollection(list);
        }
        public PropertyDataCollection Properties { get; }
    }

    public class PropertyDataCollection : IEnumerable
    {
        private readonly List<PropertyData> items;
        internal PropertyDataCollection(List<PropertyData> items) { this.items = items; }
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class PropertyData
    {
        internal PropertyData(string name, object value) { Name = name; Value = value; }
        public string Name { get; }
        public object Value { get; }
    }

    internal static class Machine
    {
        internal static List<ManagementObject> Read(string className)
        {
            switch (className.ToLowerInvariant())
            {
                case "win32_bios":
                    return One("Manufacturer", Dmi("bios_vendor"), "SerialNumber", Dmi("product_serial"), "SMBIOSBIOSVersion", Dmi("bios_version"));
                case "win32_computersystemproduct":
                    return One("UUID", Dmi("product_uuid"), "Caption", Dmi("product_name"));
                case "win32_processor":
                    return One("Name", CpuInfo("model name"), "UniqueId", "", "ProcessorId", ProcessorId());
                case "win32_operatingsystem":
                    return One("Name", OsRelease("PRETTY_NAME"), "InstallDate", InstallDate(), "CountryCode", CountryCode());
                case "win32_diskdrive":
                    return DiskDrives();
                case "win32_idecontroller":
                    return StorageControllers();
                // An unknown class gives an empty collection here, whereas real WMI reports an
                // invalid class with a ManagementException.
                default:
                    return new List<ManagementObject>();
            }
        }

        private static List<ManagementObject> One(params string[] namesAndValues) => new List<ManagementObject> { new ManagementObject(namesAndValues) };

        private static string ReadText(string path)
        {
            try { return File.Exists(path) ? File.ReadAllText(path).Trim() : ""; }
            catch (Exception) { return ""; }
        }

        private static string Dmi(string name) => ReadText("/sys/class/dmi/id/" + name);

        private static string CpuInfo(string key)
        {
            string line = ReadText("/proc/cpuinfo").Split('\n').FirstOrDefault(l => l.Split(':')[0].Trim() == key);
            return line == null ? "" : line.Substring(line.IndexOf(':') + 1).Trim();
        }

        // The CPUID signature (EAX of leaf 1) and feature bits (EDX of leaf 1), as Windows reports them.
        private static string ProcessorId()
        {
            if (!int.TryParse(CpuInfo("cpu family"), out int family) || !int.TryParse(CpuInfo("model"), out int model)) return "";
            int.TryParse(CpuInfo("stepping"), out int stepping);
            int eax = stepping | (model & 0xF) << 4 | Math.Min(family, 0xF) << 8 | (model >> 4) << 16 | Math.Max(family - 0xF, 0) << 20;
            string[] bits = { "fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                              "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe" };
            var flags = new HashSet<string>(CpuInfo("flags").Split(' '));
            uint edx = 0;
            for (int i = 0; i < bits.Length; i++)
                if (bits[i].Length > 0 && flags.Contains(bits[i])) edx |= 1u << i;
            return edx.ToString("X8") + eax.ToString("X8");
        }

        private static string OsRelease(string key)
        {
            string line = ReadText("/etc/os-release").Split('\n').FirstOrDefault(l => l.StartsWith(key + "="));
            return line == null ? "" : line.Substring(key.Length + 1).Trim('"');
        }

        // DMTF date time of the installation, taken from when the machine id was written.
        private static string InstallDate()
        {
            string path = File.Exists("/etc/machine-id") ? "/etc/machine-id" : "/etc";
            DateTime t = File.GetLastWriteTime(path);
            int offset = (int)TimeZone.CurrentTimeZone.GetUtcOffset(t).TotalMinutes;
            return t.ToString("yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture) + (offset < 0 ? "-" : "+") + Math.Abs(offset).ToString("000");
        }

        private static string CountryCode()
        {
            string name = CultureInfo.CurrentCulture.Name;
            try { return name.Length == 0 ? "" : new RegionInfo(name).TwoLetterISORegionName; }
            catch (ArgumentException) { return ""; }
        }

        private static List<ManagementObject> DiskDrives()
        {
            var list = new List<ManagementObject>();
            if (!Directory.Exists("/sys/block")) return list;
            foreach (string dir in Directory.GetDirectories("/sys/block").OrderBy(d => d))
            {
                if (!Directory.Exists(Path.Combine(dir, "device"))) continue;
                string name = Path.GetFileName(dir);
                string model = ReadText(Path.Combine(dir, "device/model"));
                string serial = ReadText(Path.Combine(dir, "device/serial"));
                if (serial.Length == 0) serial = ReadText(Path.Combine(dir, "serial"));
                string media = ReadText(Path.Combine(dir, "removable")) == "1" ? "Removable Media" : "Fixed hard disk media";
                list.Add(new ManagementObject("Caption", model.Length > 0 ? model : name, "DeviceID", "/dev/" + name, "MediaType", media, "SerialNumber", serial));
            }
            return list;
        }

        // PCI devices of the mass storage class (0x01xxxx).
        private static List<ManagementObject> StorageControllers()
        {
            var list = new List<ManagementObject>();
            const string pci = "/sys/bus/pci/devices";
            if (!Directory.Exists(pci)) return list;
            foreach (string dir in Directory.GetDirectories(pci).OrderBy(d => d))
            {
                if (!ReadText(Path.Combine(dir, "class")).StartsWith("0x01")) continue;
                string id = "PCI\\VEN_" + ReadText(Path.Combine(dir, "vendor")).Substring(2).ToUpperInvariant() + "&DEV_" + ReadText(Path.Combine(dir, "device")).Substring(2).ToUpperInvariant();
                string drv = ReadText(Path.Combine(dir, "uevent")).Split('\n').Where(l => l.StartsWith("DRIVER=")).Select(l => l.Substring(7)).FirstOrDefault() ?? "";
                string caption = (drv.Length > 0 ? drv + " " : "") + ReadText(Path.Combine(dir, "class"));
                list.Add(new ManagementObject("Name", caption, "Caption", caption, "DeviceID", id + "\\" + Path.GetFileName(dir)));
            }
            return list;
        }
    }
}
