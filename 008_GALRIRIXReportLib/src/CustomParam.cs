namespace GALRIRIX.ReportLib
{
	/// <summary>A user parameter found in a template: full field name (FIELD.LABEL) and the label shown.</summary>
	public class CustomParam
	{
		public CustomParam(string fullName, string name)
		{
			FullName = fullName;
			Name = name;
		}

		public string FullName { get; private set; }
		public string Name { get; private set; }

		/// <summary>Two parameters are the same when their full names are.</summary>
		public override bool Equals(object obj)
		{
			CustomParam p = obj as CustomParam;
			return p != null && p.FullName == FullName;
		}

		public override int GetHashCode()
		{
			return FullName == null ? 0 : FullName.GetHashCode();
		}
	}
}
