/*
 * Checks and performs licence activation through CSerial. Every public call builds a fresh CSerial
 * with OpenSerial, which points it at the .lic and .bak pair for one mode in this assembly's
 * folder and reports whether Init found it activated; nothing is kept between calls. Activation
 * validates a code against that mode's serial and fills message for the caller.
 */
using System;
using System.IO;

namespace Teltavel.Common.Activation
{
    /// <summary>
    /// Activation of the C8 DLL over CSerial: one pair of licence files for each mode, beside this assembly.
    /// </summary>
    public static class ActivationService
    {
        public enum ActivationMode
        {
            BySerial,
            ForDesktop,
            ForServer,
            OnLine
        }

        // The firm's translation and CRC keys are not in this source; the scheme runs with neutral values.
        private const long Translate = 0L, RiTranslate = 0L, Crc1 = 0L, Crc2 = 0L;

        /// <summary>
        /// The file stem uses the enum name, so ForDesktop reads Activation.ForDesktop.lic with
        /// Activation.ForDesktop.bak beside it.
        /// </summary>
        private static CSerial OpenSerial(ActivationMode mode, out bool activated)
        {
            string folder = Path.GetDirectoryName(typeof(ActivationService).Assembly.Location);
            string file = Path.Combine(folder, "Activation." + mode);
            CSerial serial = new CSerial();
            activated = serial.Init(file + ".lic", file + ".bak", Translate, RiTranslate, Crc1, Crc2);
            return serial;
        }

        public static bool CheckActivation()
        {
            // Enum.GetValues returns the modes in value order, here BySerial, ForDesktop,
            // ForServer, OnLine. The loop stops at the first activated one, so later files are not
            // opened.
            foreach (ActivationMode mode in Enum.GetValues(typeof(ActivationMode)))
            {
                if (CheckActivation(mode)) return true;
            }
            return false;
        }

        public static bool CheckActivation(ActivationMode mode)
        {
            bool activated;
            OpenSerial(mode, out activated);
            return activated;
        }

        /// <summary>
        /// The serial always comes from the BySerial files, whether or not they are activated.
        /// </summary>
        public static string GetSerial()
        {
            bool activated;
            return OpenSerial(ActivationMode.BySerial, out activated).SerialNumber;
        }

        public static bool Activate(string code, ref string message)
        {
            return ValidateIn(ActivationMode.BySerial, code, ref message);
        }

        /// <summary>Activates with the code held in the file at <paramref name="path"/>.</summary>
        public static bool ActivateForDesktop(string path, ref string message)
        {
            return ValidateIn(ActivationMode.ForDesktop, ReadCode(path), ref message);
        }

        public static bool ActivateForServer(string path, ref string message)
        {
            return ValidateIn(ActivationMode.ForServer, ReadCode(path), ref message);
        }

        public static bool ActivateOnLine(ref string message)
        {
            message = "The on-line activation server cannot be reached.";
            return false;
        }

        private static string ReadCode(string path)
        {
            // A missing file and an empty file both give an empty code rather than an exception.
            // Only the first line counts, with surrounding blanks trimmed.
            if (!File.Exists(path)) return "";
            string[] lines = File.ReadAllLines(path);
            return lines.Length > 0 ? lines[0].Trim() : "";
        }

        private static bool ValidateIn(ActivationMode mode, string code, ref string message)
        {
            bool activated;
            CSerial serial = OpenSerial(mode, out activated);
            if (serial.ValidateSerial(code ?? ""))
            {
                message = "Activation done.";
                return true;
            }
            message = "The activation code is not valid for serial " + serial.SerialNumber + ".";
            return false;
        }
    }
}
