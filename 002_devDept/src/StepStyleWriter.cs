/*
 * Writes chained report records through ReportWriter. Each record takes a tag from bsh, which also
 * returns a number, then appends a body formatted from earlier numbers and
 * StepTextParser.RecordEnd and writes the whole as one line. Within a method each body refers to
 * numbers returned for earlier records, and the method returns the number from its final bsh call.
 * When bsm yields no writer, each method writes nothing and returns 0 before bsh is ever called.
 */
using System.IO;
using System.Globalization;
using System.Runtime.CompilerServices;

internal sealed class StepStyleWriter
{
    internal static int WriteVectorReport(double[] mdValue)
    {
        StreamWriter sw = ReportWriter.bsm();
        if (sw == null) { return 0; }

        string strSave = string.Empty;
        string strTag = string.Empty;
        // bsh fills strTag through ref; the number it returns is what the next record's body
        // refers to.
        int nSaveResult1 = ReportWriter.bsh(StringLookup.fiz(1484117136), ref strTag);

        // Invariant culture keeps the decimal separator fixed regardless of locale; mdValue must
        // have at least three elements.
        strSave = string.Format(StringLookup.fiz(1484117132), mdValue[0].ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), mdValue[1].ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), mdValue[2].ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));

        strTag += strSave;
        strTag += StepTextParser.RecordEnd;
        sw.WriteLine(strTag);

        string strTagMD41 = string.Empty;
        // Each record's body formats the previous record's number, so if bsh returned 10 through
        // 16 the bodies would refer to 10 through 15 and the method would return 16.
        int nSaveResult2 = ReportWriter.bsh(StringLookup.fiz(1484117182), ref strTagMD41);
        strSave = string.Format(StringLookup.fiz(1484117849), nSaveResult1);
        strTagMD41 += strSave;
        strTagMD41 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD41);

        string strTagMD42 = string.Empty;
        int nSaveResult3 = ReportWriter.bsh(StringLookup.fiz(1484117826), ref strTagMD42);
        strSave = string.Format(StringLookup.fiz(1484117863), nSaveResult2);
        strTagMD42 += strSave;
        strTagMD42 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD42);

        string strTagMD43 = string.Empty;
        int nSaveResult4 = ReportWriter.bsh(StringLookup.fiz(1484117867), ref strTagMD43);
        strSave = string.Format(StringLookup.fiz(1484117849), nSaveResult3);
        strTagMD43 += strSave;
        strTagMD43 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD43);

        string strTagMD44 = string.Empty;
        int nSaveResult5 = ReportWriter.bsh(StringLookup.fiz(1484117768), ref strTagMD44);
        strSave = string.Format(StringLookup.fiz(1484117807), nSaveResult4);
        strTagMD44 += strSave;
        strTagMD44 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD44);

        string strTagMD45 = string.Empty;
        int nSaveResult6 = ReportWriter.bsh(StringLookup.fiz(1484117970), ref strTagMD45);
        strSave = string.Format(StringLookup.fiz(1484117849), nSaveResult5);
        strTagMD45 += strSave;
        strTagMD45 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD45);

        string strTagMD46 = string.Empty;
        int nOutput = ReportWriter.bsh(StringLookup.fiz(1484118012), ref strTagMD46);
        strSave = string.Format(StringLookup.fiz(1484117807), nSaveResult6);
        strTagMD46 += strSave;
        strTagMD46 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD46);

        return nOutput;
    }

    internal static int WriteSummaryReport(double[] mdValue)
    {
        StreamWriter sw = ReportWriter.bsm();
        // The instance is built and discarded before the writer check, so its constructor runs
        // even when nothing is written.
        new StepTextParser();
        if (sw == null) { return 0; }

        string strSave = string.Empty;
        string strTag = string.Empty;
        int nSaveResult1 = ReportWriter.bsh(StringLookup.fiz(1484117136), ref strTag);
        // Same layout as in WriteVectorReport but with a different numeric format string.
        strSave = string.Format(StringLookup.fiz(1484117132), mdValue[0].ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat), mdValue[1].ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat), mdValue[2].ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat));
        strTag += strSave;
        strTag += StepTextParser.RecordEnd;
        sw.WriteLine(strTag);

        int nSaveResult2, nSaveResult3;
        string strTagMD4110 = string.Empty;
        nSaveResult2 = ReportWriter.bsh(StringLookup.fiz(1484117891), ref strTagMD4110);
        string strTagMD4111 = string.Empty;
        nSaveResult3 = ReportWriter.bsh(StringLookup.fiz(1484117592), ref strTagMD4111);
        // This body combines the number of the tag requested just before it with nSaveResult1 from
        // the vector record.
        strSave = string.Format(StringLookup.fiz(1484117622), nSaveResult2, nSaveResult1);
        strTagMD4111 += strSave;
        strTagMD4111 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD4111);

        string strTagMD4112 = string.Empty;
        int nOutput = ReportWriter.bsh(StringLookup.fiz(1484118012), ref strTagMD4112);
        // The final record refers to nSaveResult3, and its own number is returned.
        strSave = string.Format(StringLookup.fiz(1484117807), nSaveResult3);
        strTagMD4112 += strSave;
        strTagMD4112 += StepTextParser.RecordEnd;
        sw.WriteLine(strTagMD4112);

        return nOutput;
    }

    /// <summary>
    /// Writes one record holding strLabel and nValue and returns that record's number, or 0 when
    /// there is no writer.
    /// </summary>
    internal static int WriteLabeledValue(string strLabel, int nValue)
    {
        StreamWriter sw = ReportWriter.bsm();
        if (sw == null) { return 0; }

        string strSave = string.Empty;
        string strTag = string.Empty;
        int nSaveResult1 = ReportWriter.bsh(StringLookup.fiz(1484117515), ref strTag);
        strSave = string.Format(StringLookup.fiz(1484117718), strLabel, nValue);
        strTag += strSave;
        strTag += StepTextParser.RecordEnd;
        sw.WriteLine(strTag);

        return nSaveResult1;
    }
}
