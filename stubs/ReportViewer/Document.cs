// Part of the stand-in for Microsoft.Reporting.WinForms (see LocalReport.cs): writes the plain
// document's lines as a PDF (Courier, US Letter pages) or as one EMF picture per page.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace Microsoft.Reporting.WinForms
{
    internal static class clsDocument
    {
        /// <summary>
        /// In this stub sixty lines always make a page, whatever the content, unlike ReportViewer,
        /// which breaks pages by the page size and layout in the report definition.
        /// </summary>
        private const int mintLINES_PER_PAGE = 60;
        private const float msngPAGE_WIDTH = 612f, msngPAGE_HEIGHT = 792f, msngMARGIN = 36f;

        internal static List<List<string>> Pages(List<string> vlsLines)
        {
            List<List<string>> lsPages = new List<List<string>>();
            for (int intStart = 0; intStart < vlsLines.Count || lsPages.Count == 0; intStart += mintLINES_PER_PAGE)
            {
                lsPages.Add(vlsLines.Skip(intStart).Take(mintLINES_PER_PAGE).ToList());
            }
            return lsPages;
        }

        /// <summary>The font size that fits the longest line across the page (Courier is 0.6 em wide).</summary>
        private static float FontSize(List<string> vlsLines)
        {
            // Every line of the document gets one Courier size, at most 10 points and smaller when
            // the longest line would not fit between the margins; ReportViewer instead takes fonts
            // from the report's own text boxes.
            int intLongest = Math.Max(1, vlsLines.Max(s => s.Length));
            return Math.Min(10f, (msngPAGE_WIDTH - 2 * msngMARGIN) / (0.6f * intLongest));
        }

        internal static byte[] Pdf(List<string> vlsLines)
        {
            List<List<string>> lsPages = Pages(vlsLines);
            float sngSize = FontSize(vlsLines);
            Encoding objLatin1 = Encoding.GetEncoding(28591);
            List<byte[]> lsObjects = new List<byte[]>();
            string strKids = string.Join(" ", lsPages.Select((p, i) => (4 + 2 * i) + " 0 R"));
            lsObjects.Add(objLatin1.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"));
            lsObjects.Add(objLatin1.GetBytes("<< /Type /Pages /Kids [" + strKids + "] /Count " + lsPages.Count + " >>"));
            lsObjects.Add(objLatin1.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"));
            foreach (List<string> lsPage in lsPages)
            {
                StringBuilder sbText = new StringBuilder("BT /F1 " + Num(sngSize) + " Tf " + Num(sngSize * 1.2f) + " TL " + Num(msngMARGIN) + " " + Num(msngPAGE_HEIGHT - msngMARGIN - sngSize) + " Td\n");
                foreach (string strLine in lsPage)
                {
                    sbText.Append("(" + strLine.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") Tj T*\n");
                }
                byte[] bytText = objLatin1.GetBytes(sbText.Append("ET").ToString());
                lsObjects.Add(objLatin1.GetBytes("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " + Num(msngPAGE_WIDTH) + " " + Num(msngPAGE_HEIGHT) + "] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (lsObjects.Count + 2) + " 0 R >>"));
                lsObjects.Add(objLatin1.GetBytes("<< /Length " + bytText.Length + " >>\nstream\n").Concat(bytText).Concat(objLatin1.GetBytes("\nendstream")).ToArray());
            }

            MemoryStream ms = new MemoryStream();
            Action<string> Write = s => { byte[] b = objLatin1.GetBytes(s); ms.Write(b, 0, b.Length); };
            Write("%PDF-1.4\n");
            List<long> lsOffsets = new List<long>();
            for (int intObject = 0; intObject < lsObjects.Count; intObject++)
            {
                lsOffsets.Add(ms.Position);
                Write((intObject + 1) + " 0 obj\n");
                ms.Write(lsObjects[intObject], 0, lsObjects[intObject].Length);
                Write("\nendobj\n");
            }
            long lngXref = ms.Position;
            Write("xref\n0 " + (lsObjects.Count + 1) + "\n0000000000 65535 f \n");
            foreach (long lngOffset in lsOffsets)
            {
                Write(lngOffset.ToString("0000000000") + " 00000 n \n");
            }
            Write("trailer\n<< /Size " + (lsObjects.Count + 1) + " /Root 1 0 R >>\nstartxref\n" + lngXref + "\n%%EOF\n");
            return ms.ToArray();
        }

        private static string Num(float vsngValue)
        {
            return vsngValue.ToString("0.##", System.Globalization.CultureInfo.InvariantCulture);
        }

        /// <summary>One page as an enhanced metafile: header, a Courier New font, one text record per line, end.</summary>
        internal static byte[] Emf(List<string> vlsPage)
        {
            // The "Image" output here is always EMF, whereas ReportViewer's Image format gives
            // TIFF unless its device info asks for EMF.
            const int intWIDTH = 816, intHEIGHT = 1056; // US Letter at 96 dots per inch
            int intSize = (int)Math.Round(FontSize(vlsPage) * 96 / 72);
            List<byte[]> lsRecords = new List<byte[]>();

            MemoryStream msFont = new MemoryStream();
            BinaryWriter bwFont = new BinaryWriter(msFont);
            bwFont.Write(1); // object table index of the font
            bwFont.Write(-intSize); bwFont.Write(0); bwFont.Write(0); bwFont.Write(0); bwFont.Write(400);
            bwFont.Write(new byte[] { 0, 0, 0, 0, 0, 0, 0, 0x31 }); // italic .. pitch and family: fixed pitch, modern
            bwFont.Write(Encoding.Unicode.GetBytes("Courier New".PadRight(32, '\0')));
            lsRecords.Add(Record(82, msFont.ToArray()));
            lsRecords.Add(Record(37, BitConverter.GetBytes(1))); // select the font

            for (int intLine = 0; intLine < vlsPage.Count; intLine++)
            {
                string strLine = vlsPage[intLine].Length == 0 ? " " : vlsPage[intLine];
                int intX = 48, intY = 48 + (int)(intLine * intSize * 1.2);
                byte[] bytText = Encoding.Unicode.GetBytes(strLine.Length % 2 == 1 ? strLine + "\0" : strLine);
                MemoryStream msText = new MemoryStream();
                BinaryWriter bwText = new BinaryWriter(msText);
                foreach (int intValue in new[] { 0, 0, -1, -1, 1 }) bwText.Write(intValue); // bounds, GM_COMPATIBLE
                bwText.Write(0f); bwText.Write(0f);
                bwText.Write(intX); bwText.Write(intY); bwText.Write(strLine.Length);
                bwText.Write(76); // string offset from the record's start
                bwText.Write(0); bwText.Write(0); bwText.Write(0); bwText.Write(-1); bwText.Write(-1);
                bwText.Write(76 + bytText.Length); // character spacing offset
                bwText.Write(bytText);
                for (int intChar = 0; intChar < strLine.Length; intChar++) bwText.Write((int)Math.Round(intSize * 0.6));
                lsRecords.Add(Record(84, msText.ToArray()));
            }
            lsRecords.Add(Record(14, new byte[] { 0, 0, 0, 0, 16, 0, 0, 0, 20, 0, 0, 0 })); // end of file

            MemoryStream msHeader = new MemoryStream();
            BinaryWriter bwHeader = new BinaryWriter(msHeader);
            foreach (int intValue in new[] { 0, 0, intWIDTH - 1, intHEIGHT - 1, 0, 0, 21590, 27940, 0x464D4520, 0x10000 }) bwHeader.Write(intValue);
            bwHeader.Write(88 + lsRecords.Sum(r => r.Length)); // bytes in the file
            bwHeader.Write(lsRecords.Count + 1);
            bwHeader.Write((short)2); bwHeader.Write((short)0); // handles, reserved
            foreach (int intValue in new[] { 0, 0, 0, intWIDTH, intHEIGHT, 216, 279 }) bwHeader.Write(intValue);
            return Record(1, msHeader.ToArray()).Concat(lsRecords.SelectMany(r => r)).ToArray();
        }

        private static byte[] Record(int vintType, byte[] vbytBody)
        {
            return BitConverter.GetBytes(vintType).Concat(BitConverter.GetBytes(8 + vbytBody.Length)).Concat(vbytBody).ToArray();
        }
    }
}
