// Stand-in for the outside lookup library: the result of one lookup, with the members the parts read.
namespace IP2Location
{
    public class IPResult
    {
        public string IPAddress, CountryShort, CountryLong, Region, City, ZipCode, TimeZone, NetSpeed,
            IDDCode, AreaCode, WeatherStationCode, WeatherStationName, MCC, MNC, MobileBrand,
            UsageType, DomainName, InternetServiceProvider, Status;
        public float Latitude, Longitude, Elevation;
    }
}
