/*
 * Renders documents with WPF: an RTF file is loaded into a FlowDocument, paginated to a given page
 * size, and written to an XPS file, and XPS pages can then be rasterized to PNG files at 96 DPI.
 * GetDefaultPrinterDefaultPageSize can supply that page size from the default printer, oriented by
 * a callback. Progress from both paths reaches callers through the single WritingProgressChanged
 * event. Instance is one shared object, so handlers attached to it see progress from every caller
 * that uses it. Several steps call DoEvents, so UI messages are processed in the middle of these
 * operations.
 */
using System;

// XpsUtil

using System.IO;
using System.IO.Packaging;
using System.Printing;
using System.Windows;
using System.Windows.Documents;
using System.Windows.Documents.Serialization;
using System.Windows.Xps;
using System.Windows.Xps.Packaging;
using System.Windows.Media.Imaging;
using System.Windows.Media;

using System.Windows.Forms;

using log4net;

namespace GALRIRIX.Tpl {
    public class XpsUtil : IXpsMethods {
	    static readonly log4net.ILog log = log4net.LogManager.GetLogger(typeof(XpsUtil));

		public static readonly XpsUtil Instance = new XpsUtil();

		public static XpsUtil Create() {
			return new XpsUtil();
		}

		public event WritingProgressChangedEventHandler WritingProgressChanged;


		/// <summary>
		/// Loads the RTF bytes into a range covering the empty document. The infinite column width
		/// keeps the text in one column across the page instead of WPF's automatic columns.
		/// </summary>
		private static FlowDocument ReadRtf(string rtf_file_path) {
			FlowDocument doc = new FlowDocument();
		    var rtf = File.ReadAllBytes(rtf_file_path);
		    using (var ms = new MemoryStream(rtf))
		    {
		        var range = new TextRange(doc.ContentStart, doc.ContentEnd);
		        range.Load(ms, System.Windows.Forms.DataFormats.Rtf);
		    }
		    doc.ColumnWidth = double.PositiveInfinity;
			return doc;
		}
		
        /// <summary>
        /// Swaps the arguments, so an 816 by 1056 portrait size becomes 1056 by 816.
        /// </summary>
        public Size AlbomSize(double width, double height) {
			return new Size(height, width);
		}		
        public Size PortraitSize(double width, double height) {
			return new Size(width, height);
		}		
		
		public delegate Size DelegateOrientationSize(double width, double height);
		
		/// <summary>
		/// The callback receives the oriented media width first and height second. With
		/// PortraitSize the result is therefore (width, height), and with AlbomSize it is (height,
		/// width). Throws when there is no default print queue.
		/// </summary>
		public Size GetDefaultPrinterDefaultPageSize(DelegateOrientationSize OrientationSize) {
			Size LocalDefaultPageMediaSize;
			// The print queue is disposed on exit; if the printer reports no oriented media size,
			// the nullable Value throws.
			using (PrintQueue LocalPrinter = LocalPrintServer.GetDefaultPrintQueue()) {
				if (null == LocalPrinter) {
					throw new Exception("Не найден принтер по умолчанию.\r\nДокумент не может быть напечатан.");
				}
				    
				PrintCapabilities printCapabilities = LocalPrinter.GetPrintCapabilities();
				LocalDefaultPageMediaSize = OrientationSize(printCapabilities.OrientedPageMediaWidth.Value, printCapabilities.OrientedPageMediaHeight.Value);
			}
			return LocalDefaultPageMediaSize;
		}
		
		
		public Size GetDefaultPrinterDefaultPageAlbumSize() {
			return GetDefaultPrinterDefaultPageSize(AlbomSize);
		}		


		
		/// <summary>
		/// Pages are laid out at PageSize in device-independent units with a fixed uniform padding.
		/// Writing is synchronous, and the file is finished when the XpsDocument is disposed.
		/// </summary>
		public void ConvertRtfToXps(string rtf_file_path, string xps_file_path, Size PageSize) {
			System.Windows.Forms.Application.DoEvents();
			FlowDocument doc = ReadRtf(rtf_file_path);
			doc.PagePadding=new Thickness(56.69291338582677);
			DocumentPaginator docPag = (doc as IDocumentPaginatorSource).DocumentPaginator;
			docPag.PageSize = PageSize;

			using (XpsDocument xpsDocument = new XpsDocument(xps_file_path, FileAccess.Write)) 
				{                
					XpsDocumentWriter writer = XpsDocument.CreateXpsDocumentWriter(xpsDocument);
					// Each call creates a new writer, so the forwarding handler is attached once
					// per conversion.
					writer.WritingProgressChanged += writer_WritingProgressChanged;
					writer.Write(docPag);
				}
		}
		

		private void writer_WritingProgressChanged(object sender, WritingProgressChangedEventArgs e) {
			if (WritingProgressChanged != null)
				WritingProgressChanged(sender, e);
		}
		
		
		public void SaveXpsPagesToImages(string xpsFileName, string dirPath, string prefix, string postfix) {
			using (XpsDocument doc = new XpsDocument(xpsFileName, System.IO.FileAccess.Read)) {
				FixedDocumentSequence fixedDocSeq = doc.GetFixedDocumentSequence();
				SaveDocumentPagesToImages(fixedDocSeq, dirPath, prefix, postfix);
			}
		}
		
		/// <summary>
		/// Raises progress with the 1-based page number before each page is rendered. File names
		/// are plain concatenation, so dirPath needs its trailing separator: out\ + page + 1 + .png
		/// gives out\page1.png.
		/// </summary>
		private void SaveDocumentPagesToImages(IDocumentPaginatorSource document, string dirPath, string prefix, string postfix) {
			DocumentPaginator paginator = document.DocumentPaginator;
			for (int pageNumber = 0, count = paginator.PageCount; pageNumber < count; pageNumber++) {
				if (WritingProgressChanged != null) 
                    WritingProgressChanged(this, new WritingProgressChangedEventArgs(WritingProgressChangeLevel.FixedPageWritingProgress, pageNumber + 1, 0, null));

				
				System.Windows.Forms.Application.DoEvents();
				DocumentPage page = paginator.GetPage(pageNumber);
				SaveDocumentPageToPng(page, dirPath + prefix + (pageNumber+1) + postfix);
			}
		}

        private void SaveDocumentPageToPng(DocumentPage source, string png_fname) {

			using (MemoryStream state = new MemoryStream()) {
				SaveDocumentPageToPng(source, state);
				// CreateNew makes an existing file of the same name raise an IOException. Only
				// Length bytes are written, because GetBuffer can return a larger array.
				using (FileStream outStream = new FileStream(png_fname, System.IO.FileMode.CreateNew))
					outStream.Write(state.GetBuffer(), 0, (int)state.Length);
			}
		}

		
		public void SaveDocumentPageToPng(DocumentPage source, Stream stream) {

			// The pixel size is the page size truncated to integers; at 96 DPI one
			// device-independent unit is one pixel, so a width of 793.7 becomes 793 pixels.
			RenderTargetBitmap rtb = new RenderTargetBitmap(
				  (int)source.Size.Width, (int)source.Size.Height, 
				  96, 96,
				  PixelFormats.Default);
			rtb.Render(source.Visual);

            PngBitmapEncoder encoder = new PngBitmapEncoder();
            encoder.Frames.Add(BitmapFrame.Create(rtb));
            encoder.Interlace = PngInterlaceOption.Off;
            encoder.Save(stream);

			// Clears the rendered bitmap content once it has been encoded.
			rtb.Clear();
		}
}

}
