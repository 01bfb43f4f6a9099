using System;
using System.Windows.Forms;

namespace com.savour.games
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [MTAThread]
        static void Main()
        {
            // Blocks until the Conexiones window closes, and closing it ends the program.
            Application.Run(new Conexiones());
        }
    }
}
