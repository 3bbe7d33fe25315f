// The maker's serial port class, which frmBTMessage keeps in its BT_comport property for the port
// the Bluetooth pairing finds. Nothing of it is used beyond construction here: it is the
// framework's serial port.
namespace CalverioNCIDS
{
    public class SerialPort : System.IO.Ports.SerialPort
    {
    }
}
