/*
 * Checks four library helpers, each on its own temporary file or in-memory object. An object
 * holding a custom date type and a list is written to XML and read back. A class is created by
 * name from an assembly file, and an unknown name must fail. A deep copy must keep its list apart
 * from the original's. The Excel test builds a minimal workbook as a zip of spreadsheet XML parts
 * and reads it back without one named column and without the rows that column alone filled.
 * Temporary files get Guid names so runs never collide.
 */
using System;
using System.IO;
using EvraRia.Collection;
using EvraRia.IO;
using EvraRia.Util;
using Xunit;

namespace EvraRia.Tests
{
    public class Sample
    {
        public string Name;
        public DateTimeJN Stichtag;
        public System.Collections.Generic.List<int> Werte = new System.Collections.Generic.List<int>();
    }

    [Serializable]
    public class Werteliste
    {
        public System.Collections.Generic.List<int> Werte = new System.Collections.Generic.List<int>();
    }

    public class EvraRiaTests
    {
        [Fact]
        public void XmlSerializer_WritesAndReadsBackAnObject()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
            // February 29 exists only in leap years, so reading back day 29 shows the date
            // survived the round trip unchanged.
            var sample = new Sample { Name = "Kunde", Stichtag = new DateTimeJN(2020, 2, 29) };
            sample.Werte.Add(3);
            XMLSerializerJN.serialize(sample, file);

            var back = (Sample)XMLSerializerJN.deserialize(typeof(Sample), file);
            // The file is removed before the asserts, so a failing assert still leaves no file
            // behind.
            File.Delete(file);

            Assert.Equal("Kunde", back.Name);
            Assert.Equal(29, back.Stichtag.getDay());
            Assert.Equal(3, back.Werte[0]);
        }

        [Fact]
        public void CreateInstance_LoadsTheNamedClassFromItsAssemblyFile()
        {
            // The folder is the one EvraRia was loaded from, and the file named below is looked up
            // there.
            string dir = Path.GetDirectoryName(typeof(ListJN<>).Assembly.Location);
            object instance = ObjectUtilsJN.createInstance("EvraRia.Util.DateTimeJN", "EvraRia.dll", dir);
            Assert.IsType<DateTimeJN>(instance);

            // Assert.Throws matches the exact type, so createInstance must throw System.Exception
            // itself here, not a subclass.
            Assert.Throws<Exception>(() => ObjectUtilsJN.createInstance("EvraRia.Nowhere", "EvraRia.dll", dir));
        }

        [Fact]
        public void DeepCopy_SharesNoReferenceWithTheOriginal()
        {
            // The deep copy is made from this [Serializable] type, not from Sample.
            var sample = new Werteliste();
            sample.Werte.Add(1);
            var copy = (Werteliste)ObjectUtilsJN.deepCopy(sample);
            // Only the copy grows: the original still holding one element shows the list was
            // copied, not shared.
            copy.Werte.Add(2);
            Assert.Equal(1, sample.Werte.Count);
            Assert.Equal(2, copy.Werte.Count);
        }
    }
}

namespace EvraRia.Tests
{
    public class ExcelImportTests
    {
        // A one-sheet .xlsx: header row (Name, Intern, Gehalt) and two employees, one row empty but for the ignored column.
        private static string WriteWorkbook()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xlsx");
            // Only the parts a workbook needs are written: content types, package relationships,
            // workbook, workbook relationships and one sheet; cells use inline strings, so no
            // shared-strings part is needed.
            using (var zip = System.IO.Compression.ZipFile.Open(file, System.IO.Compression.ZipArchiveMode.Create))
            {
                Action<string, string> add = (name, xml) =>
                {
                    // Disposing the writer closes each entry before the next one is created.
                    using (var w = new StreamWriter(zip.CreateEntry(name).Open())) w.Write(xml);
                };
                add("[Content_Types].xml", "<Types xmlns=\"http://schemas.openxmlformats.org/package/2006/content-types\"><Default Extension=\"rels\" ContentType=\"application/vnd.openxmlformats-package.relationships+xml\"/><Default Extension=\"xml\" ContentType=\"application/xml\"/><Override PartName=\"/xl/workbook.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml\"/><Override PartName=\"/xl/worksheets/sheet1.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml\"/></Types>");
                add("_rels/.rels", "<Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument\" Target=\"xl/workbook.xml\"/></Relationships>");
                add("xl/workbook.xml", "<workbook xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\"><sheets><sheet name=\"Mitarbeiter\" sheetId=\"1\" r:id=\"rId1\"/></sheets></workbook>");
                add("xl/_rels/workbook.xml.rels", "<Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet\" Target=\"worksheets/sheet1.xml\"/></Relationships>");
                add("xl/worksheets/sheet1.xml", "<worksheet xmlns=\"http://schemas.openxmlformats.org/spreadsheetml/2006/main\"><sheetData>"
                    + "<row r=\"1\"><c r=\"A1\" t=\"inlineStr\"><is><t>Name</t></is></c><c r=\"B1\" t=\"inlineStr\"><is><t>Intern</t></is></c><c r=\"C1\" t=\"inlineStr\"><is><t>Gehalt</t></is></c></row>"
                    + "<row r=\"2\"><c r=\"A2\" t=\"inlineStr\"><is><t>Meier</t></is></c><c r=\"B2\"><v>7</v></c><c r=\"C2\"><v>3000</v></c></row>"
                    + "<row r=\"3\"><c r=\"B3\"><v>8</v></c></row>"
                    + "<row r=\"4\"><c r=\"A4\" t=\"inlineStr\"><is><t>Schulz</t></is></c><c r=\"C4\"><v>4200.5</v></c></row>"
                    + "</sheetData></worksheet>");
            }
            return file;
        }

        [Fact]
        public void ReadExcelDocument_DropsIgnoredColumnsAndEmptyRows()
        {
            string file = WriteWorkbook();
            var rows = ExcelUtilJN.readExcelDocument(file, new[] { "Intern" }, 3);
            File.Delete(file);

            // Trace: the header becomes Name, Gehalt; row 3 holds only the ignored column, so it
            // is dropped; the first employee and Schulz remain, giving three rows.
            Assert.Equal(3, rows.size());
            Assert.Equal("Gehalt", rows.get(0).get(1));
            Assert.Equal("Meier", rows.get(1).get(0));
            // Schulz has no Intern cell, so after the drop his Gehalt value 4200.5 sits at index
            // 1.
            Assert.Equal(4200.5, Convert.ToDouble(rows.get(2).get(1)));
        }
    }
}
