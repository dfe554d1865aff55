// Stand-in for the outside lookup library: looks an IPv4 address up in a plain-text range database
// (format in README.md). The licence path is only kept; there is no licensed mode.
using System;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;

namespace IP2Location
{
    public class Component
    {
        public string IPDatabasePath { get; set; }
        public string IPLicensePath { get; set; }

        public IPResult IPQuery(string address)
        {
            IPResult result = new IPResult();
            if (string.IsNullOrWhiteSpace(address))
            {
                result.Status = "EMPTY_IP_ADDRESS";
                return result;
            }
            string[] lines;
            try
            {
                // Reads the database as text lines on each query, whereas the real library reads a
                // binary BIN file.
                lines = File.ReadAllLines(IPDatabasePath);
            }
            catch (IOException)
            {
                result.Status = "MISSING_FILE";
                return result;
            }
            // Only IPv4 is handled here, though the real library also looks up IPv6 addresses.
            IPAddress ip = ToIPv4(address);
            if (ip == null)
            {
                result.Status = "INVALID_IP_ADDRESS";
                return result;
            }
            byte[] b = ip.GetAddressBytes();
            long number = ((long)b[0] << 24) | ((long)b[1] << 16) | ((long)b[2] << 8) | b[3];
            foreach (string line in lines)
            {
                string[] v = line.Trim().Trim('"').Split(new[] { "\",\"" }, StringSplitOptions.None);
                if (v.Length < 2 || number < long.Parse(v[0], CultureInfo.InvariantCulture)
                    || number > long.Parse(v[1], CultureInfo.InvariantCulture))
                    continue;
                Func<int, string> text = i => i < v.Length ? v[i] : "-";
                Func<int, float> num = i => i < v.Length ? float.Parse(v[i], CultureInfo.InvariantCulture) : 0;
                result.IPAddress = ip.ToString();
                result.CountryShort = text(2);
                result.CountryLong = text(3);
                result.Region = text(4);
                result.City = text(5);
                result.Latitude = num(6);
                result.Longitude = num(7);
                result.ZipCode = text(8);
                result.TimeZone = text(9);
                result.InternetServiceProvider = text(10);
                result.DomainName = text(11);
                result.NetSpeed = text(12);
                result.IDDCode = text(13);
                result.AreaCode = text(14);
                result.WeatherStationCode = text(15);
                result.WeatherStationName = text(16);
                result.MCC = text(17);
                result.MNC = text(18);
                result.MobileBrand = text(19);
                result.Elevation = num(20);
                result.UsageType = text(21);
                result.Status = "OK";
                return result;
            }
            result.Status = "IP_ADDRESS_NOT_FOUND";
            return result;
        }

        // An IPv4 address exactly as typed, else the first IPv4 address a host name resolves to.
        private static IPAddress ToIPv4(string address)
        {
            IPAddress ip;
            if (IPAddress.TryParse(address, out ip) && ip.AddressFamily == AddressFamily.InterNetwork
                && ip.ToString() == address)
                return ip;
            try
            {
                foreach (IPAddress found in Dns.GetHostAddresses(address))
                    if (found.AddressFamily == AddressFamily.InterNetwork)
                        return found;
            }
            catch (SocketException) { }
            catch (ArgumentException) { }
            return null;
        }
    }
}
