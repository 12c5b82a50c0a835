using System.Diagnostics;
using Xunit;

namespace Get_Value_PCEPB.Tests
{
	/// <summary>
	/// Runs the built reader as the edit dialog's script runs it, against the scale stand-in on a
	/// pseudo-terminal.
	/// </summary>
	public class ScaleReaderTests
	{
		/// <summary>
		/// Five levels up from the build output folder, where stubs/scale is looked for.
		/// </summary>
		static readonly string Root = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../.."));

		static string RunReader(params string[] args)
		{
			var info = new ProcessStartInfo("dotnet") { RedirectStandardOutput = true, UseShellExecute = false };
			// A German system, whose culture reads a point as a group separator.
			info.Environment["LC_ALL"] = "de_DE.UTF-8";
			info.ArgumentList.Add(Path.Combine(AppContext.BaseDirectory, "Get_Value_PCEPB.dll"));
			foreach (var arg in args) info.ArgumentList.Add(arg);
			using var process = Process.Start(info);
			string output = process.StandardOutput.ReadToEnd();
			process.WaitForExit();
			return output;
		}

		static string ReadScale(string weight, string unit, string sign = "+")
		{
			// Format "N" gives 32 hex digits without hyphens, so each call gets its own link path.
			string port = Path.Combine(Path.GetTempPath(), "scale-" + Guid.NewGuid().ToString("N"));
			var info = new ProcessStartInfo("python3") { UseShellExecute = false, RedirectStandardOutput = true };
			foreach (var arg in new[] { Path.Combine(Root, "stubs/scale/scale_standin.py"), "--link", port, "--weight", weight, "--unit", unit, "--sign", sign })
				info.ArgumentList.Add(arg);
			using var scale = Process.Start(info);
			try
			{
				// Waits at most 100 times 50 ms, about 5 seconds. The reader runs even if the link
				// never appears.
				for (int i = 0; i < 100 && !File.Exists(port); i++) Thread.Sleep(50);
				return RunReader(port).Trim();
			}
			finally
			{
				scale.Kill();
			}
		}

		[Fact]
		public void GramsAreReadAsKilograms()
		{
			// 1250 g becomes 1.25, written with a point despite the German culture.
			Assert.Equal("1.25", ReadScale("1250", "g"));
			Assert.Equal("1.2505", ReadScale("1250.5", "g"));
		}

		[Fact]
		public void KilogramsAreReadAsTheyStandWithoutSign()
		{
			Assert.Equal("2.5", ReadScale("2.5", "kg"));
			// With sign "-" the output is still 0.75, so the sign is dropped.
			Assert.Equal("0.75", ReadScale("0.75", "kg", "-"));
		}

		[Fact]
		public void WithoutExactlyOneArgumentTheUsageIsPrinted()
		{
			// The usage text appears both with no argument and with two arguments.
			Assert.StartsWith("Start with \"Get_Value_PCEPB.exe COMn\"", RunReader());
			Assert.StartsWith("Start with \"Get_Value_PCEPB.exe COMn\"", RunReader("COM1", "COM2"));
		}

		[Fact]
		public void APortThatDoesNotExistGivesAnError()
		{
			Assert.StartsWith("ERROR: ", RunReader("/dev/no-such-scale"));
		}
	}
}
