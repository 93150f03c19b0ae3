/*
* CrystalDecisions.CrystalReports.Engine.ReportDocument
*/

using System.ComponentModel;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;
using CrystalDecisions.CrystalReports.Engine;

namespace WindowsApplication1
{
	/*
	* CrystalDecisions.CrystalReports.Engine.ReportDocument Base Class
	* <br />
	* <br />
	* This is the reportdocument derived class.<br />
	*/
	public class first : CrystalDecisions.CrystalReports.Engine.ReportClass
	{
		/// <summary>
		/// A typed Crystal Reports document that loads its layout from the embedded resource named
		/// by ResourceName. Each Section property returns one entry of ReportDefinition.Sections by
		/// a fixed position. The position does not follow the number in the property name: Section6
		/// reads index 2 and Section7 reads index 4. Each getter reads ReportDefinition when it is
		/// called, so its result depends on the layout loaded from first.rpt.
		/// </summary>
		public first() : base()
		{
		}
		
		/// <summary>
		/// Always returns "first.rpt"; the setter discards any value, so the resource name cannot
		/// be changed at run time.
		/// </summary>
		public override string ResourceName
		{
			get
			{
				return "first.rpt";
			}
			set
			{
				// do nothing
			}
		}
		
		/// <summary>
		/// Hides the property from the property grid and keeps the designer from writing it into
		/// generated code.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section1
		{
			get
			{
				// Index 0 is the first section of the loaded definition.
				return ReportDefinition.Sections[0];
			}
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public CrystalDecisions.CrystalReports.Engine.Section Section2
		{
			get
			{
				return ReportDefinition.Sections[1];
			}
		}
		
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section6
		{
			get
			{
				// Section6 is positioned between Section2 and Section3, so it reads index 2 rather
				// than a sixth slot.
				return ReportDefinition.Sections[2];
			}
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public CrystalDecisions.CrystalReports.Engine.Section Section3
		{
			get
			{
				return ReportDefinition.Sections[3];
			}
		}
		
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section7
		{
			get
			{
				// Section7 reads index 4, placed between Section3 at index 3 and Section4 at index
				// 5.
				return ReportDefinition.Sections[4];
			}
		}
		
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section4
		{
			get
			{
				return ReportDefinition.Sections[5];
			}
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public CrystalDecisions.CrystalReports.Engine.Section Section5
		{
			get
			{
				// Index 6 is the last position that any of these properties reads.
				return ReportDefinition.Sections[6];
			}
		}
	}
}
