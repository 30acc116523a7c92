using System;
using System.Diagnostics;

namespace osklauncher
{
    class Program
    {
        // on win10 this will launch oskwindows and also send back a usable process id for osk.
        static int Main(string[] args)
        {
            Process process = null;
            try
            {
                process = Process.Start("osk.exe");
            }
            catch (Exception exc)
            {
                Console.WriteLine(exc.Message);
            }
            
            // Process.Start can return null without throwing, so both failure paths end in exit
            // code zero.
            if ( process == null )
            {
                return 0;
            }
            // The exit code carries the keyboard's process id, so a caller reading it can track or
            // close that process.
            return process.Id;
        }
    }
}
