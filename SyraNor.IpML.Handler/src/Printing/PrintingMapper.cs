/*
 * Copies print settings from the IpML product's quotation data into a PrintOptions object, and
 * stores a generated report file back into the IpML as an application section. SetPrintOptions
 * walks every quotation data pair and unboxes its value as bool or int depending on the id; a
 * print flag pair may then override page selection through SetAdditionalPrintOptions.
 * WriteReportToIpML reads the whole file into memory and passes the new section to
 * IpMLUtils.AddApplicationSection.
 */
using System;
using System.IO;
using SyraNor.IpML.Domain;
using SyraNor.IpML.Handler.Extension;
using SyraNor.IpML.Handler.Utility;
using SyraNor.Quotes.QuariNia.Printing;
using QuariNia = SyraNor.Quotes.QuariNia;

namespace SyraNor.IpML.Handler.Printing
{
	internal static class PrintingMapper
	{
		#region Print Options

		/// <summary>
		/// Flag 12 turns on the cover page only, and flag 13 turns on BI and PIB without the cover
		/// page.
		/// </summary>
		const int PRINT_FLAG_UBERSICHT_ONLY = 12;
		const int PRINT_FLAG_PIN_AND_BI_ONLY = 13;

		public static void SetPrintOptions(Domain.IpML ipml, QuariNia.Printing.PrintOptions printOptions)
		{
			if (ipml.product.quotationData != null)
			{
				foreach (KeyValue kv in ipml.product.quotationData)
				{
					// The loop never stops early, so when an id appears twice the later pair's
					// value wins.
					if (Constants.ST_QuotationDataId.PrintBroker.NameIs(kv.id))
						printOptions.PrintBroker = (bool)kv.value;

					if (Constants.ST_QuotationDataId.PrintOut.NameIs(kv.id))
						printOptions.PrintoutType = GetPrintoutType((int)kv.value);

					if (Constants.ST_QuotationDataId.PrintFlag.NameIs(kv.id))
						SetAdditionalPrintOptions(printOptions, (int)kv.value);
				}
			}
		}

		private static void SetAdditionalPrintOptions(QuariNia.Printing.PrintOptions printOptions, Int32 printFlag)
		{
			// Flags other than 12 and 13 leave all three page settings as they were.
			if (printFlag.Equals(PRINT_FLAG_UBERSICHT_ONLY))
			{
				printOptions.IsPrintingCoverPage = true;
				printOptions.IsPrintingBI = false;
				printOptions.IsPrintingPIB = false;
			}
			else if (printFlag.Equals(PRINT_FLAG_PIN_AND_BI_ONLY))
			{
				printOptions.IsPrintingCoverPage = false;
				printOptions.IsPrintingBI = true;
				printOptions.IsPrintingPIB = true;
			}
		}

		public static void WriteReportToIpML(string reportFile, Domain.IpML ipml)
		{
			// A null or empty path adds nothing; a path to a missing file makes ReadAllBytes
			// throw.
			if (!string.IsNullOrEmpty(reportFile))
			{
				byte[] reportFileContents = File.ReadAllBytes(reportFile);
				KeyValue fileNameData = new KeyValue
					{
						id = Constants.ST_ApplicationSectionBinary.fileName.EnumName(),
						value = reportFileContents
					};
				Section applicationSection = new Section
					{
						id = Constants.ST_ApplicationSectionId.QuoteReport.EnumName(),
						sectionData = new[] { fileNameData }
					};

				IpMLUtils.AddApplicationSection(ipml, applicationSection, true);
			}
		}

		private static PrintoutType GetPrintoutType(int typeId)
		{
			var printType = PrintoutType.Email;

			// Only 1 selects Print; 0, negative and any other id fall back to Email.
			if (typeId == 1)
			{
				printType = PrintoutType.Print;
			}

			return printType;
		}

		#endregion
	}
}
