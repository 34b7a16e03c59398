/*
 * Checks and issues license codes tied to one machine, and keeps the accepted code in two
 * encrypted license files. Init reads the machine number, builds the SerialNumber string and
 * re-checks the code stored in the first file. ValidateSerial checks a typed code and can save it,
 * while CreateCode builds a 30-character code from a machine number, expiry day, profile, options
 * and logo bits. A code holds a hex machine field, a status letter, a hex expiry day, random hex,
 * two base-32 bit sets and a 16-bit CRC; each encoder here has a matching decoder used by
 * ValidateX. ValidateX leaves the parsed fields in the instance for Profilo, the Logo indexer,
 * get_Opzione and CID to read, and it relies on the machine number, keys and file names that Init
 * stores, so Init comes first after construction.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.IO;
using System.Linq;

namespace Teltavel.Common.Activation
{
    public class CSerial
    {
        public CSerial()
        {
            // Every license-file line passes through this instance, so the key must stay the same
            // for files written earlier to decrypt.
            _Crypto = new Simple3Des("ENCRYPTION_KEY_PLACEHOLDER");
        }

        /// <summary>
        /// Verifies if the given code is valid for current computer.
        /// </summary>
        /// <param name="Serial">Code to verify</param>
        /// <param name="bSaveData">True to store the code in the license files</param>
        /// <returns>True if code is valid, False otherwise</returns>
        public bool ValidateSerial(String Serial, bool bSaveData = true)
        {
            // ValidateX parses and checks without touching disk. UpdateVals writes a code only
            // when it passes and bSaveData is set, and a failure inside UpdateVals is not reported
            // here.
            if (ValidateX(Serial))
            {
                if (bSaveData)
                {
                    UpdateVals();
                }

                return true;
            }

            return false;
        }

        /// <summary>
        /// This is redirected to a private function so that an
        /// in-memory update of license vars can be made without modifying
        /// disk files
        /// </summary>
        private bool ValidateX(String Serial)
        {
            string SerialData = "";
            bool SerialFlag = false;

            bool bRet = default;

            // Spaces and dashes are removed so grouped input counts only its characters.
            Serial = Strings.Replace(Serial, " ", "", 1, -1, CompareMethod.Binary);
            Serial = Strings.Replace(Serial, "-", "", 1, -1, CompareMethod.Binary);

            bRet = false;

            // Verify CRC
            if (Strings.Len(Serial) == 30 | Strings.Len(Serial) == 36)
            {
                // A 30-character code is a 26-character body plus a 4-hex CRC. A 36-character code
                // adds a 6-character data field before the CRC.
                m_Code = Serial;
                string endingCRC = Strings.Right(m_Code, 4);
                m_Code = Strings.Left(m_Code, Strings.Len(m_Code) - 4);

                // The CRC covers everything before it, including the data field of an extended
                // code. It is compared as the four uppercase hex digits that myhex4 produces.
                if (endingCRC == myhex4(CalcCrc(m_Code, -1L, m_crckey1)))
                {
                    // Extended serial
                    if (Strings.Len(Serial) == 36)
                    {
                        // For an extended code, characters 27-32 are the shifted data field, and
                        // the first 26 become the body parsed below with the same layout as a
                        // plain code.
                        SerialData = Strings.Mid(Serial, 27, 6);
                        string serialCode = Strings.Mid(Serial, 1, 26);
                        m_Code = serialCode;
                        SerialFlag = true;
                    }

                    // Body layout by 1-based position: 1-8 machine field in hex, 9 status letter,
                    // 10-14 expiry day in hex, 15-17 random hex (kept only as text), 18-22 options
                    // and 23-26 logos in the base-32 alphabet of Decode32.
                    m_sHID = Strings.Mid(m_Code, 1, 8);
                    m_sDataCode = Strings.Mid(m_Code, 9, 1);
                    m_sDataScad = Strings.Mid(m_Code, 10, 5);
                    m_sRandom = Strings.Mid(m_Code, 15, 3);
                    m_sOpzioni = Strings.Mid(m_Code, 18, 5);
                    m_sLoghi = Strings.Mid(m_Code, 23, 4);

                    // Adding m_Ritranslate reverses the subtraction CreateCode applies, giving
                    // back the number that is compared with m_NumeroSerie.
                    m_HID = RotAdd((long)Math.Round(Conversion.Val("&H" + m_sHID)), m_Ritranslate);

                    // hex2long returns -1 for any non-hex character. That is below every day
                    // count, so such a field passes only when the code has no expiry.
                    m_DataScad = hex2long(m_sDataScad);
                    m_DataCode = DecDataCode(m_sDataCode);
                    m_Opzioni = DecDecode32(m_sOpzioni);
                    m_Loghi = DecDecode32(m_sLoghi);
                    // Status bit 0 marks an expiring code and the remaining bits are the profile,
                    // so status 7 gives scade true and profile 3.
                    m_scade = (m_DataCode & 1L) > 0L;
                    m_Profilo = m_DataCode / 2L;

                    // This is the same day count that CreateCode writes into the expiry field and
                    // UpdateVals stores.
                    long Today = DateAndTime.DateDiff("d", Conversions.ToDate("1/1/1900"), DateTime.Today);


                    m_CID = FormaCID(Conversions.ToString(m_HID));

                    // A code for another machine leaves bRet false, but the fields parsed above
                    // stay set, so CID and the raw getters still reflect it.
                    if (m_HID == m_NumeroSerie)
                    {
                        // The expiry day itself passes: a code whose DataScad equals Today is
                        // valid for that whole day.
                        if (m_DataScad >= Today | !m_scade)
                        {
                            bRet = true;
                        }
                        else
                        {
                            bRet = false;
                        }
                    }

                    // m_FullCode keeps the stripped input, with CRC and data field, and is the
                    // exact string stored in and matched against the license file.
                    m_FullCode = Serial;

                    // The &= operator does not short-circuit, so the revoked list is read even for
                    // a code that has already failed. m_IsValid is stored before the data-field
                    // check below, and that check changes only the returned value.
                    bRet &= CheckDisabledCode();
                    m_IsValid = bRet;
                    if (SerialFlag == true)
                    {
                        // Verify Data
                        SerialData = Conversions.ToString(DeCifraCesare(SerialData, 6));
                        for (int i = 1; i <= Strings.Len(SerialData); i++)
                        {
                            if (!Versioned.IsNumeric(Strings.Mid(SerialData, i, 1)))
                            {
                                bRet = false;
                                return bRet;
                            }
                        }

                        DateTime oDate = DateAndTime.DateSerial(Conversions.ToInteger("20" + Strings.Mid(SerialData, 1, 2)), Conversions.ToInteger(Strings.Mid(SerialData, 3, 2)), Conversions.ToInteger(Strings.Mid(SerialData, 5, 2)));
                        // DateDiff from now to that date is positive only when the date falls on a
                        // later day than today, and such a code is rejected.
                        if (DateAndTime.DateDiff("d", DateAndTime.Now, oDate, FirstDayOfWeek.Monday) > 0L)
                        {
                            bRet = false;
                        }
                    }
                }
            }

            return bRet;
        }

        /// <summary>
        /// Reverses GetDataCode: 'A'-'Z' give 0-25, and '1'-'4' give 26-29 because codes below 53
        /// are first raised by 42. For example, '1' (49) becomes 91 and then 26.
        /// </summary>
        private long DecDataCode(string Value)
        {
            long value = Strings.Asc(Value);

            if (value < 53L)
            {
                value += 42L;
            }

            value -= 65L;

            return value;
        }

        /// <summary>
        /// Writes the absolute value of a decimal string in base 62, most significant digit first,
        /// using 0-9, then A-Z for 10-35 and a-z for 36-61. For example, 100 is 1*62+38 and gives
        /// "1c", and 0 gives "0" because the loop runs once.
        /// </summary>
        private string FormaCID(string idHD)
        {
            string cid = "";
            long val = (long)Math.Round(Math.Abs(Conversion.Val(idHD)));

            do
            {
                long v = val % 62L;
                val /= 62L;
                if (v > 35L)
                {
                    // Lowercase
                    cid = Conversions.ToString(Strings.Chr((int)(97L + (v - 36L)))) + cid;
                }
                else if (v > 9L)
                {
                    // Uppercase
                    cid = Conversions.ToString(Strings.Chr((int)(65L + (v - 10L)))) + cid;
                }
                else
                {
                    // Numbers
                    cid = Strings.Trim(Conversion.Str(v)) + cid;
                }
            } while (val != 0L);

            return cid;
        }

        /// <summary>
        /// Reads the text Decode32 writes: digits are 0-9, 'A'-'N' are 10-23 and 'P'-'W' are 24-31,
        /// because codes above 'O' are first lowered by one. For example, "34" gives 3*32+4 = 100.
        /// No character is rejected; each one adds its shifted code as a digit.
        /// </summary>
        private long DecDecode32(string Value)
        {
            long result = 0L;

            for (long i = 1L, loopTo = Strings.Len(Value); i <= loopTo; i++)
            {
                result *= 32L;
                long v = Strings.Asc(Strings.Mid(Value, (int)i));

                if (v > 79L)
                {
                    v--;
                }

                if (v < 58L)
                {
                    v -= 48L;
                }
                else
                {
                    v -= 55L;
                }

                result += v;
            }

            return result;
        }

        private bool CheckDisabledCode()
        {
            bool bRet = false;
            
            if (!File.Exists(m_FileName1))
            {
                // No disable code -> this is a valid code
                bRet = true;
            }
            else
            {
                // Check file
                var lines = File.ReadAllLines(m_FileName1);                
                for (int i = 2; i <= lines.Length - 1; i++)
                {
                    // Decript line
                    string strLine = _Crypto.DecryptData(lines[i]);
                    // Check data in the line
                    if (m_FullCode == strLine)
                    {
                        // This code is disabled
                        return bRet;
                    }
                }

                // Valid code.
                bRet = true;
            }

            return bRet;
        }

        private bool UpdateVals()
        {
            long Today = DateAndTime.DateDiff("d", "1/1/1900", DateTime.Today);

            bool bRet = false;
            try
            {
                // Verifies if disable code file exists
                if (!File.Exists(m_FileName1))
                {
                    // No file -> create it
                    File.WriteAllText(m_FileName1, "");
                }

                // File.Copy without overwrite throws when a .tmp file is left over, which ends the
                // update through the catch.
                File.Copy(m_FileName1, m_FileName1 + ".tmp");
                var lines = File.ReadAllLines(m_FileName1 + ".tmp");
                for (long i = 0L; i < 2L; i++)
                {
                    string val = " ";
                    // A new or short file is grown to two lines with CopyArray, which keeps the
                    // existing entries.
                    if (lines.Length <= i)
                    {
                        lines = (string[])Utils.CopyArray(lines, new string[(int)i + 1]);
                    }

                    if (i == 0L)
                    {
                        lines[(int)i] = _Crypto.EncryptData(m_FullCode);
                    }
                    else if (i == 1L)
                    {
                        lines[(int)i] = _Crypto.EncryptData(Conversions.ToString(Today));
                    }
                    else
                    {
                        lines[(int)i] = val;
                    }
                }

                File.WriteAllLines(m_FileName1 + ".tmp", lines);
                // Both license files end up identical. The second file is only written in this
                // class and never read.
                File.Copy(m_FileName1 + ".tmp", m_FileName1, true);
                File.Copy(m_FileName1 + ".tmp", m_FileName2, true);
                File.Delete(m_FileName1 + ".tmp");
                bRet = true;
            }
            catch (Exception ex)
            {
                Information.Err().Clear();
            }

            return bRet;
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        private void DisableCode()
        {
            // Appends the encrypted m_FullCode as a new last line, which CheckDisabledCode then
            // finds, and copies the result to the second file. There is no catch, so file errors
            // reach the caller; when the first file is missing, nothing happens.
            if (FileExists(m_FileName1))
            {
                File.Copy(m_FileName1, m_FileName1 + ".tmp");
                string[] lines = File.ReadAllLines(m_FileName1 + ".tmp");
                // UBound+1+1 makes the array one longer than before; CopyArray keeps the old
                // lines, and the new slot at UBound is the last.
                lines = (string[])Utils.CopyArray(lines, new string[Information.UBound(lines, 1) + 1 + 1]);
                lines[Information.UBound(lines, 1)] = _Crypto.EncryptData(m_FullCode);
                File.WriteAllLines(m_FileName1 + ".tmp", lines);
                File.Copy(m_FileName1 + ".tmp", m_FileName1, true);
                File.Copy(m_FileName1 + ".tmp", m_FileName2, true);
                FileSystem.Kill(m_FileName1 + ".tmp");
            }
        }

        // Variabili per il sistema di attivazione
        private bool m_Valid;
        /// <summary>
        /// Body of the last parsed code; after a CRC match it is the 26 characters without CRC or
        /// data field.
        /// </summary>
        private string m_Code;
        private string m_FullCode;
        private long m_Translate;
        /// <summary>
        /// Added to the machine field in ValidateX and subtracted in CreateCode.
        /// </summary>
        private long m_Ritranslate;
        private string m_sHID;
        private string m_sDataCode;
        private string m_sDataScad;
        private string m_sRandom;
        private string m_sOpzioni;
        private string m_sLoghi;
        private long m_HID;
        private long m_DataCode;
        /// <summary>
        /// Expiry as a day count, compared with today only when m_scade is set.
        /// </summary>
        private long m_DataScad;
        private long m_Random;
        private long m_Opzioni;
        private long m_Loghi;
        private bool m_scade;
        /// <summary>
        /// Status without its expiry bit; Profilo hides it unless m_IsValid is set.
        /// </summary>
        private long m_Profilo;
        /// <summary>
        /// The first license file is read and written, while m_FileName2 only receives copies of
        /// it.
        /// </summary>
        private string m_FileName1;
        private string m_FileName2;
        private bool m_IsValid;
        private string m_CID;
        /// <summary>
        /// Machine number set in Init; every parsed code is compared against it.
        /// </summary>
        private long m_NumeroSerie;
        /// <summary>
        /// Carried over between CalcCrc calls when no initstate of zero or more is passed.
        /// </summary>
        private long m_State; // Per calcolo crc
        /// <summary>
        /// Eight hex digits of the offset machine number plus a 4-hex CRC under Crc2, 12
        /// characters, returned by SerialNumber.
        /// </summary>
        private string m_MySerial;

        /// <summary>
        /// Crc1 seeds the CRC of license codes and Crc2 seeds the CRC of SerialNumber.
        /// </summary>
        private long m_crckey1;
        private long m_crckey2;

        private Simple3Des _Crypto;

        /// <summary>
        /// Initialize activation/licensing system.
        /// </summary>
        /// <param name="File1">Full path and name of primary license file</param>
        /// <param name="File2">Full path and name of secondary license file</param>
        /// <param name="Translate">The translation variable normally used to
        /// create serial codes. Translation prevents the codes to be generated
        /// from other programs by figuring out which number (firm's code) was
        /// used by comparing serial codes with other programs.</param>
        /// <param name="RiTranslate">The reverse translation variable normally
        /// used to create serial codes.</param>
        /// <param name="Crc1">Basic crc key for code verification/code
        /// generation</param>
        /// <param name="Crc2">Serial key crc key for code verification/code
        /// generation</param>
        /// <returns>If programs is fully activated</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        public bool Init(string File1, string File2, long Translate, long RiTranslate, long Crc1, long Crc2)
        {
            // The machine number and SerialNumber are computed first, so they are set even when no
            // license file exists and Init returns false.
            m_NumeroSerie = NumeroSerie();

            // Translate, not RiTranslate, is subtracted here through RotAdd, and myhex keeps 8 hex
            // digits.
            m_MySerial = myhex(RotAdd(m_NumeroSerie, 0L - Translate));
            m_MySerial += myhex4(CalcCrc(m_MySerial, -1L, Crc2));

            bool bRet = false;

            // Set the local vars
            m_FileName1 = File1;
            m_FileName2 = File2;
            m_Translate = Translate;
            m_Ritranslate = RiTranslate;
            m_crckey1 = Crc1;
            m_crckey2 = Crc2;

            // Initialize activation system
            if (FileExists(m_FileName1))
            {
                // Verifica chiave
                var lines = File.ReadAllLines(m_FileName1);
                string strData = lines[0];
                string strDisabledDate = lines[1];

                strData = _Crypto.DecryptData(strData);

                // ValidateX only updates memory, so the stored code is re-checked for machine,
                // expiry and revoked list without rewriting files.
                if (ValidateX(strData))
                {
                    strDisabledDate = _Crypto.DecryptData(strDisabledDate);

                    if (Versioned.IsNumeric(strDisabledDate))
                    {
                        long Today = DateAndTime.DateDiff("d", Conversions.ToDate("1/1/1900"), DateTime.Today);

                        // A stored day later than today means the clock now reads earlier than at
                        // the last save, so the code is revoked and Init returns false. Otherwise
                        // the stored day moves to today.
                        if (Conversions.ToLong(strDisabledDate) > Today)
                        {
                            DisableCode();
                        }
                        else
                        {
                            UpdateVals();
                            bRet = true;
                        }
                    }
                }
            }

            return bRet;
        }

        public void EraseLicense()
        {
            // Revokes the code that ValidateX parsed last, the one held in m_FullCode.
            DisableCode();
        }

        /// <summary>
        /// Returns the license profile, or -1 if the license is not valid
        /// </summary>
        public long Profilo
        {
            get
            {
                if (m_IsValid)
                {
                    return m_Profilo;
                }
                else
                {
                    return -1L;
                }
            }
        }

        [System.Runtime.CompilerServices.IndexerName("Logo")]
        public bool this[long IdLogo]
        {
            get
            {
                if (!m_IsValid)
                {
                    return false;
                }

                // Tests bit IdLogo of the logo set: IdLogo 3 tests 8, so m_Loghi 10 (binary 1010)
                // gives true.
                long value = (long)Math.Round(Math.Pow(2d, IdLogo));

                if ((m_Loghi & value) == value)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }
        
        public bool get_Opzione(long IdOpzione)
        {
            if (!m_IsValid)
            {
                return false;
            }

            // Same bit test as the Logo indexer, applied to the options set.
            long value = (long)Math.Round(Math.Pow(2d, IdOpzione));

            if ((m_Opzioni & value) == value)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Returns the raw value with no m_IsValid check, unlike Profilo and get_Opzione.
        /// </summary>
        public long OpzioneLong
        {
            get
            {
                return m_Opzioni;
            }
        }

        public long ProfiloLong
        {
            get
            {
                return m_Profilo;
            }
        }

        /// <summary>
        /// These setters change only memory. They feed the Logo, get_Opzione and Profilo results
        /// and act as CreateCode's defaults for negative arguments, until the next parse that
        /// passes the CRC overwrites them.
        /// </summary>
        public long SetOpzioni
        {
            set
            {
                m_Opzioni = value;
            }
        }

        public long SetLoghi
        {
            set
            {
                m_Loghi = value;
            }
        }

        public long SetProfilo
        {
            set
            {
                m_Profilo = value;
            }
        }

        /// <summary>
        /// Base-62 form of the machine field of the last parsed code, whether or not that code
        /// matched this machine.
        /// </summary>
        public string CID
        {
            get
            {
                return m_CID;
            }
        }

        private bool FileExists(string filename)
        {
            try
            {
                // GetAttr throws for a missing path, which lands in the catch and returns false; a
                // directory also returns false.
                return (FileSystem.GetAttr(filename) & FileAttribute.Directory) == 0;
            }
            catch (Exception ex)
            {
                Information.Err().Clear();
            }

            return false;
        }

        public long NumeroSerie()
        {
            string letteradisco = "C";
            if (Environment.OSVersion.Platform == PlatformID.Unix)
            {
                // No WMI here: this machine's id (systemd/D-Bus machine-id) stands for the volume serial.
                string idFile = File.Exists("/etc/machine-id") ? "/etc/machine-id" : "/var/lib/dbus/machine-id";
                return (long)Math.Round(Conversion.Val("&H" + File.ReadAllText(idFile).Trim().Substring(0, 8)));
            }
            // On Windows the number is drive C's volume serial from WMI, read as hex in the same
            // way as the Unix branch.
            System.Management.ManagementObject dsk = new System.Management.ManagementObject(@"Win32_LogicalDisk.DeviceID=""" + letteradisco + @":""");
            string valore = dsk.Properties["Volumeserialnumber"].Value.ToString();
            return (long)Math.Round(Conversion.Val("&H" + valore));
        }

        private long hex2long(string Value)
        {
            long s, i;
            long result = 0L;

            Value = Strings.UCase(Value);

            // Plain hex parse of the uppercased text: "1F" gives 31, empty text gives 0, and any
            // other character returns -1 at once.
            for (i = 1L; i <= Strings.Len(Value); i++)
            {
                result *= 16L;
                s = Strings.Asc(Strings.Mid(Value, (int)i, 1));

                if (s >= 48L & s <= 57L)
                {
                    s -= 48L;
                }
                else if (s >= 65L & s <= 70L)
                {
                    s -= 55L;
                }
                else
                {
                    return -1L;
                }

                result += s;
            }

            return result;
        }

        private string myhex(long val)
        {
            string functionReturnValue = null;

            // Keeps the last 8 hex digits, padded with zeros, so 255 gives 000000FF. A negative
            // long, whose Hex has 16 digits, keeps its low 32 bits.
            functionReturnValue = Strings.Right("00000000" + Conversion.Hex(val), 8);
            return functionReturnValue;
        }

        private string myhex4(long val)
        {
            string functionReturnValue = null;

            // Keeps the last 4 hex digits, which always hold a 16-bit CRC.
            functionReturnValue = Strings.Right("0000" + Conversion.Hex(val), 4);
            return functionReturnValue;
        }

        private long CalcCrc(string data, long datalen = -1L, long initstate = -1L)
        {
            // Bitwise CRC-16 with polynomial 0x8005 that feeds each character code most
            // significant bit first. The state shifts left, and 0x8005 is XORed in when the bit
            // leaving the top differs from the data bit. Only the low 16 bits of a non-negative
            // initstate seed the state.
            if (initstate >= 0L)
            {
                m_State = initstate & 65535L;
            }

            // A datalen below zero or past the end means the whole string is used.
            if (datalen < 0L)
            {
                datalen = Strings.Len(data);
            }

            if (datalen > Strings.Len(data))
            {
                datalen = Strings.Len(data);
            }

            int dataval;
            bool bCarry;
            for (long i = 1L, loopTo = datalen; i <= loopTo; i++)
            {
                dataval = Strings.Asc(Strings.Mid(data, (int)i, 1));

                long mask = 128L;
                long j = 0L;

                // Eight passes, j from 0 to 7, cover the eight bits under mask 128 down to 1.
                do
                {
                    bCarry = (dataval & mask) > 0L;
                    mask /= 2L;
                    bool bCarry2 = ((m_State & 32768L) > 0L) ^ bCarry;

                    m_State = (m_State << 1) & 65535L;

                    if (bCarry2)
                    {
                        m_State ^= 0x8005;
                    }

                    j++;
                }
                while (j <= 7L);
            }

            return m_State;
        }

        /// <summary>
        /// Returns serial code for current computer and program.
        /// </summary>
        public string SerialNumber
        {
            get
            {
                return m_MySerial;
            }
        }

        /// <summary>
        /// Creates a code based on the given serial number.
        /// </summary>
        public string CreateCode(long SerialNumber, long DataScad = -1L, long Profilo = -1L, long Opzioni = -1L, long Loghi = -1L)
        {
            string functionReturnValue;
            long val;
            // Builds the layout ValidateX reads: the machine number minus m_Ritranslate in 8 hex,
            // the status letter, expiry in 5 hex, 3 random hex, options in 5 and logos in 4
            // base-32 characters, then a 4-hex CRC under m_crckey1, 30 characters in all.
            long id = SerialNumber;

            // Calcolo seriale
            string myid = myhex(RotAdd(id, 0L - m_Ritranslate));

            // Calcolo profilo
            if (Loghi < 0L)
            {
                // Negative arguments fall back to the values last parsed or set through the
                // setters.
                Loghi = m_Loghi;
            }

            if (Opzioni < 0L)
            {
                Opzioni = m_Opzioni;
            }

            if (Profilo < 0L)
            {
                Profilo = m_Profilo;
            }

            long status = 0L;

            string datacode;

            // Right pads to 5 digits here and 4 below; a larger set keeps only its lowest digits,
            // so options fit 25 bits and logos 20.
            string opzct = Strings.Right("00000" + Decode32(Opzioni), 5);

            string logoct = Strings.Right("0000" + Decode32(Loghi), 4);

            // Any DataScad of zero or more sets the expiry bit. Otherwise today's day count is
            // written, but it is never checked because the bit stays 0.
            if (DataScad >= 0L)
            {
                status |= 1L;
            }
            else
            {
                DataScad = DateAndTime.DateDiff("d", Conversions.ToDate("1/1/1900"), DateTime.Today);
            }

            // Profile 3 with expiry gives status 1 + 6 = 7, which is written as 'H'.
            status += Profilo * 2L;

            datacode = GetDataCode(status);

            Microsoft.VisualBasic.VBMath.Randomize();
            // Rnd*4096 rounds to 0-4096, and only 3 hex digits are kept, so 4096 becomes 000. The
            // random part makes repeated codes for the same inputs differ.
            val = (long)Math.Round((double)(Microsoft.VisualBasic.VBMath.Rnd() * 4096f));

            myid += datacode + Strings.Right(myhex(DataScad), 5) + Strings.Right(myhex(val), 3) + opzct + logoct;
            myid += myhex4(CalcCrc(myid, -1L, m_crckey1));

            // A status above 29 makes GetDataCode return an empty string, so the code is 29
            // characters long and an empty string is returned.
            if (Strings.Len(myid) == 30)
            {
                functionReturnValue = myid;
            }
            else
            {
                functionReturnValue = "";
            }

            return functionReturnValue;
        }

        public string GetDataCode(long Value)
        {
            // Status 0-25 maps to 'A'-'Z', and 26-29 map to '1'-'4' (26+65-42 = 49); higher values
            // return an empty string.
            Value += 65L;

            if (Value > 90L)
            {
                Value -= 42L;

                if (Value > 52L)
                {
                    return "";
                }
            }

            return Conversions.ToString(Strings.Chr((int)Value));
        }

        public string Decode32(long Value)
        {
            string functionReturnValue = default;
            // Writes Value in base 32, prepending the least significant digit each pass. Digits
            // 10-31 are letters from 'A' with 'O' skipped, so 24 is 'P' and 31 is 'W'. For
            // example, 100 gives "34" and 0 gives "0".
            long s = Value;
            do
            {
                long v = s % 32L;
                s /= 32L;

                long ch = v > 9L ? 55L + v : v + 48L;

                if (ch >= 79L)
                {
                    ch++;
                }

                functionReturnValue = Conversions.ToString(Strings.Chr((int)ch)) + functionReturnValue;
            }
            while (s != 0L);

            return functionReturnValue;
        }

        private long RotAdd(long a, long B)
        {
            long functionReturnValue = default;

            // For inputs in the 32-bit signed range, the sum is added directly unless it leaves
            // that range; then the excess carries over from the other end. For example, 2147483647
            // + 1 gives -2147483647 and -2147483648 + (-1) gives 2147483646. A zero or mixed signs
            // cannot leave the range.
            if (a == 0L | B == 0L)
            {
                functionReturnValue = a + B;
                return functionReturnValue;
            }

            object tmpB;

            if (a < 0L)
            {
                if (B < 0L)
                {
                    // tmpB is the most negative B that keeps the sum in range.
                    tmpB = -2147483648L - a;

                    if (Operators.ConditionalCompareObjectGreaterEqual(B, tmpB, false))
                    {
                        functionReturnValue = a + B;
                    }
                    else
                    {
                        functionReturnValue = Conversions.ToLong(Operators.SubtractObject(2147483647L, Operators.SubtractObject(tmpB, B)));
                    }
                }
                else
                {
                    functionReturnValue = a + B;
                }
            }
            else if (B > 0L)
            {
                // tmpB is the largest B that keeps the sum in range.
                tmpB = 2147483647L - a;

                if (Operators.ConditionalCompareObjectLessEqual(B, tmpB, false))
                {
                    functionReturnValue = a + B;
                }
                else
                {
                    functionReturnValue = Conversions.ToLong(Operators.AddObject(-2147483648L, Operators.SubtractObject(B, tmpB)));
                }
            }
            else
            {
                functionReturnValue = a + B;
            }

            return functionReturnValue;
        }

        public bool IsValid
        {
            get
            {
                // Set by ValidateX from Init or ValidateSerial and false until a code passes. A
                // code that fails the length or CRC check leaves it unchanged.
                return m_IsValid;
            }
        }


        private object CifraCesare(string sIn, int N)
        {
            object functionReturnValue = default;
            string A;
            int i;
            int k;
            // Shifts each letter or digit N places along the 36-character alphabet, with D being A
            // rotated left by N. With N 6, 'A' becomes 'G' and '4' becomes 'A'. Input is
            // uppercased, and other characters pass through unchanged.
            A = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789";
            string D = Strings.Mid(A, N + 1);
            D += Strings.Mid(A, 1, N);
            sIn = Strings.UCase(sIn);

            for (i = 1; i <= Strings.Len(sIn); i++)
            {
                k = Strings.InStr(1, A, Strings.Mid(sIn, i, 1), CompareMethod.Binary);

                if (k > 0)
                {
                    functionReturnValue = Operators.ConcatenateObject(functionReturnValue, Strings.Mid(D, k, 1));
                }
                else
                {
                    functionReturnValue = Operators.ConcatenateObject(functionReturnValue, Strings.Mid(sIn, i, 1));
                }
            }

            return functionReturnValue;
        }

        private object DeCifraCesare(string sIn, int N)
        {
            object functionReturnValue = default;
            string A;
            int i;
            int k;
            // Inverse of CifraCesare: each character is found in D and replaced by the one at the
            // same place in A, so with N 6, 'G' gives 'A' and 'A' gives '4'.
            A = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789";
            string D = Strings.Mid(A, N + 1);
            D += Strings.Mid(A, 1, N);
            sIn = Strings.UCase(sIn);

            for (i = 1; i <= Strings.Len(sIn); i++)
            {
                k = Strings.InStr(1, D, Strings.Mid(sIn, i, 1), CompareMethod.Binary);

                if (k > 0)
                {
                    functionReturnValue = Operators.ConcatenateObject(functionReturnValue, Strings.Mid(A, k, 1));
                }
                else
                {
                    functionReturnValue = Operators.ConcatenateObject(functionReturnValue, Strings.Mid(sIn, i, 1));
                }
            }

            return functionReturnValue;
        }
    }
}
