// Stand-in for the program's setup, served by the update stand-in: it installs nothing and only
// records that it ran, in csv2shipcloud_setup_ran.txt in the temp folder.
using System;
using System.IO;

class Setup
{
    static void Main()
    {
        File.AppendAllText(Path.Combine(Path.GetTempPath(), "csv2shipcloud_setup_ran.txt"), DateTime.Now.ToString("s") + Environment.NewLine);
    }
}
