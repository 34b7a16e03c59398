/*
 * Holds a face-based solid. Parsing reads one shell reference and links it to a StepEntityList.
 * Writing emits each StepSurface's face record, then a shell record listing them, then a final
 * record that ties a caller-given comment to the shell. Parsing follows the Unresolved, Linking,
 * Resolved sequence of ResolveValue; writing walks listOfSurface, which only the parameterless
 * constructor creates.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.IO;

    public class FaceBrep : StepEntity
    {
        #region Variable declaration

        internal StepEntityList shell;

        public List<StepSurface> listOfSurface;

        private int shellId;

        #endregion

        #region Constructors

        internal FaceBrep(int number, string command, string valueString, Hashtable hashtable)
            : base(number, command, valueString, hashtable)
        {
            this.shellId = -1;

            this.shell = null;
            this.ResolveValue();
        }
        public FaceBrep()
        {
            this.listOfSurface = new List<StepSurface>();
            this.shell = null;
        }

        #endregion

        #region Methods

        internal override void ResolveValue()
        {
            this.solved = false;
            ParseState state = this.State;
            switch (state)
            {
                default:
                    return;
                case ParseState.Unresolved:
                    string temporaryString = this.valueStr;
                    // Removes characters from the front until no opening marker remains, which
                    // leaves only the text after the last one. Then every closing marker is
                    // removed wherever it occurs.
                    int index = temporaryString.IndexOf(StringLookup.fiz(1484106139));
                    while (index > -1)
                    {
                        temporaryString = temporaryString.Remove(0, 1);
                        index = temporaryString.IndexOf(StringLookup.fiz(1484106139));
                    }
                    index = temporaryString.IndexOf(StringLookup.fiz(1484106115));
                    while (index > -1)
                    {
                        temporaryString = temporaryString.Remove(index, 1);
                        index = temporaryString.IndexOf(StringLookup.fiz(1484106115));
                    }
                    string complValue = string.Empty;
                    StepTextParser.cvk(ref temporaryString, ref complValue);
                    complValue = complValue.Trim();
                    // The first character of the first item is dropped before parsing. On failure
                    // shellId becomes -1, and the Linking lookup receives that value as it is.
                    complValue = complValue.Remove(0, 1);
                    int stringExtrusion;
                    if (int.TryParse(complValue, out stringExtrusion))
                    {
                        this.shellId = stringExtrusion;
                    }
                    else
                    {
                        this.shellId = -1;
                    }
                    this.solved = false;
                    this.State = ParseState.Linking;
                    return;
                case ParseState.Linking:
                    // The as cast yields null for a missing entity or one of another type; the
                    // state then stays Linking with solved false.
                    this.shell = this.FindEntity(this.shellId, this.stepListHTable) as StepEntityList;
                    if (this.shell != null)
                    {
                        this.solved = true;
                        this.State = ParseState.Resolved;
                        return;
                    }
                    break;
                case ParseState.Resolved:
                    this.solved = true;
                    break;
            }
        }

        /// <summary>
        /// The outer loop runs exactly once, so one shell is written, followed by one record that
        /// pairs commentary with the shell's number. listID is set to that record's number, and the
        /// number is also appended to listSurf. Any exception is caught and discarded, leaving
        /// listID, listSurf and the already written lines as they were when the failure happened.
        /// </summary>
        internal void WriteFaces(string commentary, List<int> listSurf, ref int listID)
        {
            int j;
            string datString;
            List<int> lstStpEntId = new List<int>();
            int count1;
            System.IO.StreamWriter fileStream = ReportWriter.bsm();
            try
            {
                int count;
                for (count = 1, j = 0; j < count; j++)
                {
                    int z = 0;
                    this.WriteShellFaces(ref z);
                    lstStpEntId.Add(z);
                }
                foreach (int t in lstStpEntId)
                {
                    datString = string.Empty;
                    count1 = ReportWriter.bsh(StringLookup.fiz(1484116323), ref datString);
                    string l = commentary;
                    string m = string.Format(StringLookup.fiz(1484116255), l, t);
                    datString += m;
                    fileStream.WriteLine(datString);
                    listID = count1;
                    listSurf.Add(count1);
                }
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Each surface writes its face record first and reports that record's number through
        /// surfaceID. The shell record is written afterwards, listing those numbers in
        /// listOfSurface order, and its own number comes back through shellNumber.
        /// </summary>
        private void WriteShellFaces(ref int shellNumber)
        {
            List<int> mListOfSurfaceID = new List<int>();
            List<StepSurface> cbp = this.listOfSurface;
            int surfaceID = 0;
            string cbm;
            foreach (StepSurface stpsurf in cbp)
            {
                stpsurf.WriteFaceRecord(ref surfaceID);
                mListOfSurfaceID.Add(surfaceID);
            }
            cbm = string.Empty;
            shellNumber = ReportWriter.bsh(StringLookup.fiz(1484116232), ref cbm);
            string cbl = string.Empty;
            StepTextParser.FormatIdList(mListOfSurfaceID, ref cbl);
            cbm += cbl;
            cbm += StepTextParser.RecordEnd;
            ReportWriter.bsm().WriteLine(cbm);
        }

        #endregion
    }
}
