using System;
using System.Collections.ObjectModel;
using System.IO.Ports;
using System.Linq;

namespace Get_Value_PCEPB.My
{
	/// <summary>
	/// The parts of Visual Basic's My namespace that Module1 uses: the command-line arguments and
	/// opening a serial port.
	/// </summary>
	internal static class MyProject
	{
		internal static class Application
		{
			/// <summary>
			/// The arguments after the program's own name.
			/// </summary>
			internal static ReadOnlyCollection<string> CommandLineArgs =>
				new ReadOnlyCollection<string>(Environment.GetCommandLineArgs().Skip(1).ToList());
		}

		internal static class Computer
		{
			internal static class Ports
			{
				/// <summary>
				/// Opens the named port with the defaults 9600 baud, no parity, 8 data bits and
				/// one stop bit.
				/// </summary>
				internal static SerialPort OpenSerialPort(string portName)
				{
					SerialPort port = new SerialPort(portName);
					port.Open();
					return port;
				}
			}
		}
	}
}
