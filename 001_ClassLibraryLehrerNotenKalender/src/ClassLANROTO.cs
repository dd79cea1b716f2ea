/*
 * Provides an empty-constructed class whose only behaviour is a static method that writes a fixed
 * library title to the console and returns it.
 */
using System;
using System.Xml.XPath;
using System.Windows.Forms;
using System.Runtime;
using System.Resources;
using System.Web;
using Microsoft.VisualBasic;
using System.Reflection.Emit;
using ClassLibraryLehrerNotenKalender;

namespace ClassLibraryLehrerNotenKalender
{
    /// <summary>
    /// Only the static Jg_lanroto holds behaviour.
    /// </summary>
    public class ClassLANROTO
    {

        // *****************************************
        // Start.
        // ***************************************

        public ClassLANROTO()
        {

        }

        // ***************************************
        // Hallo 
        // *******************************
        public static string Jg_lanroto()
        {
            // The title is printed as a side effect on every call.
            Console.WriteLine("LehrerNotenKalender Programmbibliotek");
            // Returns the same literal just printed, so the caller gets the exact text that went
            // to the console.
            return "LehrerNotenKalender Programmbibliotek";
        }

    }
}
