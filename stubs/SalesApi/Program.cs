// Stand-in for the sales web APIs (see Servidor): runs the local server until it is stopped.
using System;
using System.Threading;

namespace SalesApi
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            int porta = args.Length > 0 ? int.Parse(args[0]) : 8089;
            string pasta = args.Length > 1 ? args[1] : null;
            using (var servidor = new Servidor(porta, pasta))
            {
                Console.WriteLine("SalesApi em http://127.0.0.1:" + porta + "/");
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
