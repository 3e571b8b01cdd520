// XpsUtil

using System.IO;
using System.IO.Packaging;
using System.Printing;
using System.Windows;
using System.Windows.Documents;
using System.Windows.Documents.Serialization;
using System.Windows.Xps;
using System.Windows.Xps.Packaging;

using System.Windows.Forms;

namespace GALRIRIX.Tpl {
    public interface IXpsMethods {
        /// <summary>
        /// The callback receives the oriented media width first and height second.
        /// </summary>
        Size GetDefaultPrinterDefaultPageSize(XpsUtil.DelegateOrientationSize OrientationSize);
		/// <summary>
		/// Swaps the two values, turning a portrait width and height into a landscape size.
		/// </summary>
		Size AlbomSize(double width, double height);
		Size PortraitSize(double width, double height);
		/// <summary>
		/// Landscape size of the default printer's default page.
		/// </summary>
		Size GetDefaultPrinterDefaultPageAlbumSize();

		void ConvertRtfToXps(string rtf_file_path, string xps_file_path, System.Windows.Size PageSize);
		/// <summary>
		/// Writes one image per page into a directory, naming each file from the prefix, the
		/// 1-based page number and the postfix.
		/// </summary>
		void SaveXpsPagesToImages(string xpsFileName, string dirPath, string prefix, string postfix);

		/// <summary>
		/// Encodes a single page as PNG into a stream the caller supplies.
		/// </summary>
		void SaveDocumentPageToPng(DocumentPage source, Stream stream);
	}
}
