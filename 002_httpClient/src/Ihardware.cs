/*
 * Describes serial port settings, each one a read-write string.
 */
namespace httpClient {
    interface Ihardware {
        string PortName { get; set; }
        string Baudrate { get; set; }
        string DataBit { get; set; }
        string StopBit { get; set; }
        string ParityBit { get; set; }
        string FlowControl { get; set; }
    }
}
