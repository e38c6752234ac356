/*
 * Wraps a set of bool switches under AdditionalInfo. The properties keep camelCase names, which
 * Json.NET's default resolver writes exactly as spelled.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class DeviceInfo
    {
        public DeviceInfoAdditionalInfo AdditionalInfo { get; set; }
    }

    public class DeviceInfoAdditionalInfo
    {
        public bool serialNumber { get; set; }
        public bool fingerPrint { get; set; }
        public bool terminalSettings { get; set; }
        public bool listTerminals { get; set; }
        public bool networkStatus { get; set; }
    }
}
