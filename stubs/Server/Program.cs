// Starts the stand-in web services (see SoapHost.cs) on 127.0.0.1: the port is the first
// argument, else the RP_SERVICES_PORT environment variable, else 8731; and the race server
// (RaceServer.cs) beside them: the port is the second argument, else RP_RACE_PORT, else 8732.
// Runs until it is ended.
using System;
using System.Threading;

namespace StandIn
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            string text = args.Length > 0 ? args[0] : Environment.GetEnvironmentVariable("RP_SERVICES_PORT");
            int port = string.IsNullOrEmpty(text) ? StandInServer.DefaultPort : int.Parse(text);
            var server = new StandInServer(port);
            server.Start();
            Console.WriteLine("Stand-in web services on http://127.0.0.1:" + port + "/ (" + StandInServer.SessionServerPath + ", " + StandInServer.RowFilePath + ", " + StandInServer.LicenseServicePath + ")");
            string raceText = args.Length > 1 ? args[1] : Environment.GetEnvironmentVariable("RP_RACE_PORT");
            var race = new RaceServer(server.Sessions, string.IsNullOrEmpty(raceText) ? RaceServer.DefaultPort : int.Parse(raceText));
            try
            {
                race.Start();
                Console.WriteLine("Stand-in race server on 127.0.0.1:" + race.Port);
            }
            catch (System.Net.Sockets.SocketException ex)
            {
                Console.WriteLine("No race server on 127.0.0.1:" + race.Port + ": " + ex.Message);
            }
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
