using System;
using System.Collections.ObjectModel;
using System.Globalization;
using System.IO.Ports;

namespace Get_Value_PCEPB
{
	internal static class Module1
	{
		[STAThread]
		public static void Main()
		{
			ReadOnlyCollection<string> commandLineArgs = My.MyProject.Application.CommandLineArgs;
			if (commandLineArgs.Count != 1)
			{
				Console.WriteLine("Start with \"Get_Value_PCEPB.exe COMn\" with the virtual COM-Port of your scale");
				return;
			}
			string value = "";
			SerialPort serialPort = null;
			try
			{
				serialPort = My.MyProject.Computer.Ports.OpenSerialPort(commandLineArgs[0]);
				serialPort.ReadTimeout = 10000;
				while (true)
				{
					serialPort.Write("Sx\r\n");
					// A reply is accepted only once two consecutive reads are identical, so an
					// unstable reading is discarded. A read that times out throws and ends in the
					// error text.
					string reply = serialPort.ReadLine().Replace("\0", "");
					if (string.IsNullOrEmpty(reply) || reply == value)
					{
						break;
					}
					value = reply;
				}
				// Signs, spaces and the kg unit are stripped, so a negative reading prints as
				// positive.
				value = value.Replace("+", "").Replace("-", "").Replace(" ", "")
					.ToLower()
					.Replace("kg", "");
				if (value.Contains("g"))
				{
					double grams = double.Parse(value.Replace("g", ""), CultureInfo.InvariantCulture);
					// Grams become kilograms, e.g. "1250g" gives 1.25; the scale's decimal point is
					// read in any culture, and a decimal comma in the output is replaced by a point
					// so the output is culture-independent.
					value = (grams / 1000.0).ToString().Replace(",", ".");
				}
			}
			catch (Exception ex)
			{
				value = "ERROR: " + ex.Message;
			}
			finally
			{
				if (serialPort != null)
				{
					serialPort.Close();
				}
			}
			Console.Write(value);
		}
	}
}
