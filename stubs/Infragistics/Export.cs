// STAND-IN for the Infragistics grid exporters: the grid's visible columns and rows, with a header
// row, go to a real .xls workbook through NPOI and to a real PDF table through iTextSharp.
using System.ComponentModel;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) { container.Add(this); }

        public void Export(UltraGrid grid, string fileName)
        {
            HSSFWorkbook book = new HSSFWorkbook();
            ISheet sheet = book.CreateSheet("Sheet1");
            int r = 0;
            foreach (string[] texts in grid.VisibleTable())
            {
                IRow row = sheet.CreateRow(r++);
                for (int c = 0; c < texts.Length; c++) row.CreateCell(c).SetCellValue(texts[c]);
            }
            using (FileStream file = File.Create(fileName)) book.Write(file);
        }
    }
}

namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    public enum GridExportFileFormat { PDF }

    public class UltraGridDocumentExporter : Component
    {
        public UltraGridDocumentExporter() { }
        public UltraGridDocumentExporter(IContainer container) { container.Add(this); }

        /// <summary>
        /// The format argument is ignored and a PDF is always written; the Infragistics exporter
        /// also offers XPS.
        /// </summary>
        public void Export(UltraGrid grid, string fileName, GridExportFileFormat format)
        {
            Document document = new Document(PageSize.A4.Rotate());
            using (FileStream file = File.Create(fileName))
            {
                PdfWriter.GetInstance(document, file);
                document.Open();
                PdfPTable table = null;
                foreach (string[] texts in grid.VisibleTable())
                {
                    if (table == null) { table = new PdfPTable(texts.Length); table.HeaderRows = 1; table.WidthPercentage = 100; }
                    foreach (string text in texts) table.AddCell(new Phrase(text, FontFactory.GetFont(FontFactory.HELVETICA, 9)));
                }
                document.Add(table);
                document.Close();
            }
        }
    }
}
