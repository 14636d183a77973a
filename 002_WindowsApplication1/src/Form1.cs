using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.FileIO;
using System;
using System.Data;
using System.IO;
using System.Windows.Forms;


namespace WindowsApplication1
{
	public partial class Form1
	{
		/// <summary>
		/// Builds the form and its four working tables: sdt holds the dictionary source file, ddt
		/// the brand-name list built from it, d2dt the generic dictionary, and d3dt the file being
		/// edited.
		/// </summary>
		public Form1()
		{
			Load += new EventHandler(Form1_Load);
			// The tables are created before InitializeComponent so that they already exist when
			// any handler first reaches them.
			sdt = new DataTable();
			ddt = new DataTable();
			d2dt = new DataTable();
			d3dt = new DataTable();
			InitializeComponent();
		}
		private string filename1;

		private string filename2;

		private bool tyuudan;

		private string c_name;

		private string c_namek;

		private string c_code;

		private string c_rcode;

		private string c_kouhatu;

		private string t_kouhatu;

		private string c2_code;

		private string c2_name;

		private string c2_namek;

		private string c2_kouhatu;

		private object sdt;

		private object ddt;

		private object d2dt;

		private object d3dt;

		private void Button1_Click(object sender, EventArgs e)
		{
			if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
			{
				TextBox1.Text = OpenFileDialog1.FileName;
				this.filename1 = this.TextBox1.Text;
				this.SetButtonEnabled(false);
				this.tyuudan = false;
				this.readCSV(1);
				this.DataGridView1.DataSource = this.sdt;
				this.SetButtonEnabled(true);
				this.ComboBox1.Items.Clear();
				this.ComboBox2.Items.Clear();
				this.ComboBox3.Items.Clear();
				this.ComboBox4.Items.Clear();
				this.ComboBox9.Items.Clear();
				int index = 0;
				// The selectable columns C0 through C(n-1) match the names readCSV gave to each
				// field, so the combo boxes address the same columns.
				int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.sdt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
				for (int i = index; i <= num; i = checked(i + 1))
				{
					this.ComboBox1.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox2.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox3.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox4.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox9.Items.Add("C" + Conversions.ToString(i));
				}
				// These default column positions only make sense for one particular master file
				// layout. With a narrower file, the indexer in check_non_generic throws and that
				// error is shown by its catch.
				this.ComboBox1.Text = "C31";
				this.ComboBox2.Text = "C4";
				this.ComboBox3.Text = "C16";
				this.ComboBox4.Text = "C2";
				this.ComboBox9.Text = "C6";
				this.TextBox2.Text = "1";
			}
		}

		private void readCSV(int sw)
		{
			var encoding = System.Text.Encoding.GetEncoding("shift_jis");
			this.ToolStripStatusLabel1.Text = "読み込み中";
			string path;
			string delim;
			if (sw == 1)
			{
				NewLateBinding.LateCall(this.sdt, null, "clear", new object[0], null, null, null, true);
				NewLateBinding.LateCall(NewLateBinding.LateGet(this.sdt, null, "Columns", new object[0], null, null, null), null, "clear", new object[0], null, null, null, true);
				path = this.filename1;
				if (Operators.CompareString(this.ComboBox7.Text, "タブ", false) == 0)
				{
					delim = "\t";
				}
				else
				{
					delim = ",";
				}
			}
			else
			{
				if (sw != 2)
				{
					return;
				}
				NewLateBinding.LateCall(this.d3dt, null, "clear", new object[0], null, null, null, true);
				NewLateBinding.LateCall(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "clear", new object[0], null, null, null, true);
				path = this.filename2;
				if (Operators.CompareString(this.ComboBox8.Text, "タブ", false) == 0)
				{
					delim = "\t";
				}
				else
				{
					delim = ",";
				}
			}
			try
			{
				var parser = new TextFieldParser(path, encoding);
				using (parser)
				{
					parser.TextFieldType = FieldType.Delimited;
					parser.SetDelimiters(delim);
					this.tyuudan = false;
					while (!parser.EndOfData)
					{
						string[] fields = parser.ReadFields();
						// Columns are made once, when the first record has been read. Their count
						// is the field count of that first record, so it fixes the width of the
						// whole table.
						if (((DataTable)(sw == 1 ? this.sdt : this.d3dt)).Columns.Count == 0)
						{
							int num = Information.UBound(fields, 1);
							int i = 0;
							while (i <= num)
							{
								if (sw == 1)
								{
									NewLateBinding.LateCall(NewLateBinding.LateGet(this.sdt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
									{
										"C" + Conversions.ToString(i)
									}, null, null, null, true);
								}
								else
								{
									NewLateBinding.LateCall(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
									{
										"C" + Conversions.ToString(i)
									}, null, null, null, true);
								}
								i = checked(i + 1);
							}
						}
						if (sw == 1)
						{
							int count = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(this.sdt, null, "columns", new object[0], null, null, null), null, "count", new object[0], null, null, null));
							// Records wider than the first record are cut down to the column count
							// so Rows.Add does not fail. Shorter records are added as they are,
							// and their missing cells stay empty.
							if (fields.Length > count)
							{
								fields = (string[])Utils.CopyArray(fields, new string[count]);
							}
							NewLateBinding.LateCall(NewLateBinding.LateGet(this.sdt, null, "Rows", new object[0], null, null, null), null, "Add", new object[]
							{
								fields
							}, null, null, null, true);
						}
						else
						{
							int count = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "columns", new object[0], null, null, null), null, "count", new object[0], null, null, null));
							if (fields.Length > count)
							{
								fields = (string[])Utils.CopyArray(fields, new string[count]);
							}
							NewLateBinding.LateCall(NewLateBinding.LateGet(this.d3dt, null, "Rows", new object[0], null, null, null), null, "Add", new object[]
							{
								fields
							}, null, null, null, true);
						}
						this.ToolStripStatusLabel2.Text = Conversions.ToString(parser.LineNumber);
						// DoEvents keeps the form responsive during the read so that the 中断 button
						// can set tyuudan. The loop stops after the current record, and the rows
						// read so far stay in the table.
						Application.DoEvents();
						if (this.tyuudan)
						{
							break;
						}
					}
				}
			}
			catch (MalformedLineException ex)
			{
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
			this.ToolStripStatusLabel1.Text = "読み込み終了";
		}

		/// <summary>
		/// Button4 and Button9 are left out on purpose so that the stop buttons stay usable while a
		/// long loop runs.
		/// </summary>
		private void SetButtonEnabled(bool en)
		{
			this.Button1.Enabled = en;
			this.Button2.Enabled = en;
			this.Button3.Enabled = en;
			this.Button5.Enabled = en;
			this.Button6.Enabled = en;
			this.Button7.Enabled = en;
			this.Button8.Enabled = en;
		}
		private void Button4_Click(object sender, EventArgs e)
		{
			this.tyuudan = true;
		}
		private void Button2_Click(object sender, EventArgs e)
		{
			this.c_code = this.ComboBox1.Text;
			this.c_rcode = this.ComboBox4.Text;
			this.c_name = this.ComboBox2.Text;
			this.c_namek = this.ComboBox9.Text;
			this.c_kouhatu = this.ComboBox3.Text;
			this.t_kouhatu = this.TextBox2.Text;
			this.SetButtonEnabled(false);
			this.tyuudan = false;
			this.check_non_generic();
			this.DataGridView1.DataSource = this.ddt;
			this.SetButtonEnabled(true);
		}

		/// <summary>
		/// Escapes a value for a DataTable LIKE filter. The LIKE wildcards and brackets are wrapped
		/// as [x], and single quotes are doubled so the value cannot end the quoted literal. For
		/// example, ab*'c becomes ab[*]''c.
		/// </summary>
		private static string EscapeLikeValue(string value)
		{
			var sb = new System.Text.StringBuilder();
			foreach (char ch in value)
			{
				if (ch == '[' || ch == ']' || ch == '*' || ch == '%')
				{
					sb.Append('[').Append(ch).Append(']');
				}
				else if (ch == '\'')
				{
					sb.Append("''");
				}
				else
				{
					sb.Append(ch);
				}
			}
			return sb.ToString();
		}

		/// <summary>
		/// Builds ddt with one row per brand-name drug, keyed by the first 9 characters of the drug
		/// code. Rows marked as generic, or with an empty code, are skipped.
		/// </summary>
		private void check_non_generic()
		{
			string[] array = new string[3];
			this.ToolStripStatusLabel1.Text = "収集中";
			NewLateBinding.LateCall(this.ddt, null, "clear", new object[0], null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.ddt, null, "Columns", new object[0], null, null, null), null, "clear", new object[0], null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.ddt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"薬価基準コード"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.ddt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"漢字名称"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.ddt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"カナ名称"
			}, null, null, null, true);
			this.tyuudan = false;
			try
			{
				int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.sdt, null, "rows", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
				int index = 0;
				while (index <= num)
				{
					object row = NewLateBinding.LateGet(this.sdt, null, "Rows", new object[] { index }, null, null, null);
					object kouhatu = NewLateBinding.LateGet(row, null, "item", new object[] { this.c_kouhatu }, null, null, null);
					object code = NewLateBinding.LateGet(row, null, "item", new object[] { this.c_code }, null, null, null);
					// A row is counted as brand-name when its generic column differs from the
					// marker text. An empty marker therefore treats every row with any value as
					// brand-name.
					if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(kouhatu, this.t_kouhatu, false), Operators.CompareObjectNotEqual(code, "", false))))
					{
						// Matching uses only the first 9 characters of the code, so different
						// products that share that prefix fall into one entry. For example,
						// 123456789A01 and 123456789B02 share the prefix 123456789.
						string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
						DataRow[] source = (DataRow[])NewLateBinding.LateGet(this.ddt, null, "Select", new object[] { filter }, null, null, null);
						if (source.Length > 0)
						{
							// When a later brand-name drug shares the 9-character prefix, its
							// names are joined onto the existing entry with a full-width period,
							// giving for example NameA．NameB. This uses the first match only.
							source[0]["漢字名称"] = Operators.ConcatenateObject(Operators.ConcatenateObject(source[0]["漢字名称"], "．"), NewLateBinding.LateGet(row, null, "item", new object[] { this.c_name }, null, null, null));
							source[0]["カナ名称"] = Operators.ConcatenateObject(Operators.ConcatenateObject(source[0]["カナ名称"], "．"), NewLateBinding.LateGet(row, null, "item", new object[] { this.c_namek }, null, null, null));
						}
						else
						{
							array[0] = Conversions.ToString(code);
							array[1] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_name }, null, null, null));
							array[2] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_namek }, null, null, null));
							NewLateBinding.LateCall(NewLateBinding.LateGet(this.ddt, null, "Rows", new object[0], null, null, null), null, "Add", new object[]
							{
								array
							}, null, null, null, true);
						}
					}
					this.ToolStripStatusLabel2.Text = Conversions.ToString(index);
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
					index = checked(index + 1);
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.ToString());
			}
			// DataGridView1 keeps showing ddt, so save_csv writes whatever table is currently
			// bound to the grid.
			this.DataGridView1.DataSource = this.ddt;
			this.ToolStripStatusLabel1.Text = "収集終了";
		}

		private void Button3_Click(object sender, EventArgs e)
		{
			this.save_csv();
		}
		private void Button5_Click(object sender, EventArgs e)
		{
			this.SetButtonEnabled(false);
			this.tyuudan = false;
			this.make_generic_dic();
			this.SetButtonEnabled(true);
		}

		/// <summary>
		/// Builds d2dt with one row for every source row, pairing each drug with the brand-name
		/// names found in ddt under its 9-character code prefix. Run 作成1 first; if ddt is empty,
		/// the brand-name columns stay blank.
		/// </summary>
		private void make_generic_dic()
		{
			// A single array is reused for every row. Rows.Add copies the values into the new row,
			// so overwriting the array on the next pass does not change rows already added.
			string[] array = new string[7];
			this.ToolStripStatusLabel1.Text = "作成中";
			NewLateBinding.LateCall(this.d2dt, null, "clear", new object[0], null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "clear", new object[0], null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"漢字名称"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"カナ名称"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"後発"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"先発薬名"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"先発薬名カナ"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"医薬品コード"
			}, null, null, null, true);
			NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
			{
				"薬価基準コード"
			}, null, null, null, true);
			this.tyuudan = false;
			try
			{
				int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.sdt, null, "rows", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
				int index = 0;
				while (index <= num)
				{
					object row = NewLateBinding.LateGet(this.sdt, null, "Rows", new object[] { index }, null, null, null);
					object code = NewLateBinding.LateGet(row, null, "item", new object[] { this.c_code }, null, null, null);
					string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
					DataRow[] source = (DataRow[])NewLateBinding.LateGet(this.ddt, null, "Select", new object[] { filter }, null, null, null);
					array[0] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_name }, null, null, null));
					array[1] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_namek }, null, null, null));
					object drc = NewLateBinding.LateGet(row, null, "item", new object[] { this.c_kouhatu }, null, null, null);
					if (Operators.ConditionalCompareObjectEqual(drc, this.t_kouhatu, false))
					{
						array[2] = "後発";
					}
					else
					{
						array[2] = "";
					}
					if (source.Length > 0)
					{
						array[3] = Conversions.ToString(source[0]["漢字名称"]);
						array[4] = Conversions.ToString(source[0]["カナ名称"]);
					}
					else
					{
						array[3] = "";
						array[4] = "";
					}
					array[5] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_rcode }, null, null, null));
					array[6] = Conversions.ToString(NewLateBinding.LateGet(row, null, "item", new object[] { this.c_code }, null, null, null));
					NewLateBinding.LateCall(NewLateBinding.LateGet(this.d2dt, null, "Rows", new object[0], null, null, null), null, "Add", new object[]
					{
						array
					}, null, null, null, true);
					this.ToolStripStatusLabel2.Text = Conversions.ToString(index);
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
					index = checked(index + 1);
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.ToString());
			}
			// Setting sdt first and then d2dt makes the grid rebind, so the new columns are shown
			// even if d2dt was already the DataSource.
			this.DataGridView1.DataSource = this.sdt;
			this.DataGridView1.DataSource = this.d2dt;
			this.ToolStripStatusLabel1.Text = "作成終了";
		}
		/// <summary>
		/// Loads the file to be edited into d3dt. "追加" means a new column is added for the output,
		/// and "なし" means the generic check is skipped.
		/// </summary>
		private void Button6_Click(object sender, EventArgs e)
		{
			if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
			{
				TextBox3.Text = OpenFileDialog1.FileName;
				this.filename2 = this.TextBox3.Text;
				this.SetButtonEnabled(false);
				this.tyuudan = false;
				this.readCSV(2);
				this.DataGridView1.DataSource = this.d3dt;
				this.SetButtonEnabled(true);
				this.ComboBox5.Items.Clear();
				this.ComboBox6.Items.Clear();
				this.ComboBox10.Items.Clear();
				this.ComboBox11.Items.Clear();
				int index = 0;
				int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
				for (int i = index; i <= num; i = checked(i + 1))
				{
					this.ComboBox5.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox6.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox10.Items.Add("C" + Conversions.ToString(i));
					this.ComboBox11.Items.Add("C" + Conversions.ToString(i));
				}
				this.ComboBox6.Items.Add("追加");
				this.ComboBox10.Items.Add("追加");
				this.ComboBox11.Items.Add("なし");
				this.ComboBox5.Text = "C0";
				this.ComboBox6.Text = "追加";
				this.ComboBox10.Text = "追加";
				this.ComboBox11.Text = "なし";
			}
		}
		private void Button7_Click(object sender, EventArgs e)
		{
			this.SetButtonEnabled(false);
			this.tyuudan = false;
			this.c2_code = this.ComboBox5.Text;
			this.c2_name = this.ComboBox6.Text;
			this.c2_namek = this.ComboBox10.Text;
			this.c2_kouhatu = this.ComboBox11.Text;
			if (Operators.CompareString(this.ComboBox6.Text, "追加", false) == 0)
			{
				// The new column's name is worked out from the current count, so it matches the
				// name that the next Add creates. With 10 columns, the name is C10. When both
				// boxes choose 追加, the kanji column is made first (C10) and the kana column second
				// (C11).
				this.c2_name = Conversions.ToString(Operators.ConcatenateObject("C", NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null)));
				NewLateBinding.LateCall(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
				{
					Operators.ConcatenateObject("C", NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null))
				}, null, null, null, true);
			}
			if (Operators.CompareString(this.ComboBox10.Text, "追加", false) == 0)
			{
				this.c2_namek = Conversions.ToString(Operators.ConcatenateObject("C", NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null)));
				NewLateBinding.LateCall(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "Add", new object[]
				{
					Operators.ConcatenateObject("C", NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null))
				}, null, null, null, true);
			}
			this.make_generic_dic_2();
			this.SetButtonEnabled(true);
		}
		/// <summary>
		/// Writes the brand-name kanji and kana names into the chosen columns of each d3dt row. A
		/// row is cleared to empty when there is no match, or when the box is checked and the row
		/// is not marked as generic.
		/// </summary>
		private void make_generic_dic_2()
		{
			this.ToolStripStatusLabel1.Text = "作成中";
			this.tyuudan = false;
			bool flag;
			try
			{
				int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.d3dt, null, "rows", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
				int index = 0;
				while (index <= num)
				{
					object row = NewLateBinding.LateGet(this.d3dt, null, "Rows", new object[] { index }, null, null, null);
					object code = NewLateBinding.LateGet(row, null, "item", new object[] { this.c2_code }, null, null, null);
					string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
					// With "なし", every row with a match gets filled. When the box is unchecked,
					// rows are also filled whatever their marker.
					if (Operators.CompareString(this.c2_kouhatu, "なし", false) == 0)
					{
						flag = true;
					}
					else if (Conversions.ToBoolean(Operators.AndObject(this.CheckBox1.Checked, Operators.CompareObjectNotEqual(NewLateBinding.LateGet(row, null, "item", new object[] { this.c2_kouhatu }, null, null, null), this.TextBox4.Text, false))))
					{
						flag = false;
					}
					else
					{
						flag = true;
					}
					DataRow[] source = (DataRow[])NewLateBinding.LateGet(this.ddt, null, "Select", new object[] { filter }, null, null, null);
					// The non-short-circuit & is used so both sides are always evaluated, which
					// has no effect here because both are plain booleans.
					if (source.Length > 0 & flag)
					{
						NewLateBinding.LateSetComplex(row, null, "item", new object[]
						{
							this.c2_name,
							source[0]["漢字名称"]
						}, null, null, false, true);
						NewLateBinding.LateSetComplex(row, null, "item", new object[]
						{
							this.c2_namek,
							source[0]["カナ名称"]
						}, null, null, false, true);
					}
					else
					{
						NewLateBinding.LateSetComplex(row, null, "item", new object[]
						{
							this.c2_name,
							""
						}, null, null, false, true);
						NewLateBinding.LateSetComplex(row, null, "item", new object[]
						{
							this.c2_namek,
							""
						}, null, null, false, true);
					}
					this.ToolStripStatusLabel2.Text = Conversions.ToString(index);
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
					index = checked(index + 1);
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.ToString());
			}
			this.DataGridView1.DataSource = this.d3dt;
			this.ToolStripStatusLabel1.Text = "作成終了";
		}

		private void Button8_Click(object sender, EventArgs e)
		{
			this.save_csv();
		}
		/// <summary>
		/// Saves the table currently bound to the grid, whichever one it is, in Shift-JIS. Every
		/// field is wrapped in double quotes, but quotes inside a value are written as they are. No
		/// header row is written.
		/// </summary>
		private void save_csv()
		{
			if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
			{
				bool append = false;
				var encoding = System.Text.Encoding.GetEncoding("Shift-JIS");
				// The file is opened before the loop and is overwritten because append is false.
				// It is closed after the catch, so it is still closed if writing fails, though an
				// exception from the opening itself is not caught here.
				StreamWriter csv = Microsoft.VisualBasic.FileIO.FileSystem.OpenTextFileWriter(this.SaveFileDialog1.FileName, append, encoding);
				this.SetButtonEnabled(false);
				this.ToolStripStatusLabel1.Text = "保存中";
				this.tyuudan = false;
				try
				{
					// This uses the DataSource's Rows and Columns through late binding, so the
					// bound object must be a DataTable. A table's Rows has no uncommitted new-row
					// placeholder, so that row is never written.
					int num = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.DataGridView1.DataSource, null, "Rows", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 1));
					int index = 0;
					while (index <= num)
					{
						string line = "";
						int num2 = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.DataGridView1.DataSource, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1));
						int index2 = 0;
						while (index2 <= num2)
						{
							line = line + "\"";
							object expression = Operators.ConcatenateObject(Operators.ConcatenateObject(line, NewLateBinding.LateGet(NewLateBinding.LateGet(this.DataGridView1.DataSource, null, "Rows", new object[]
							{
								index
							}, null, null, null), null, "item", new object[]
							{
								index2
							}, null, null, null)), "\"");
							line = Conversions.ToString(expression);
							if (Operators.ConditionalCompareObjectLess(index2, Operators.SubtractObject(NewLateBinding.LateGet(NewLateBinding.LateGet(this.DataGridView1.DataSource, null, "Columns", new object[0], null, null, null), null, "count", new object[0], null, null, null), 1), false))
							{
								line += ",";
							}
							index2 = checked(index2 + 1);
						}
						csv.WriteLine(line);
						this.ToolStripStatusLabel2.Text = Conversions.ToString(index);
						Application.DoEvents();
						if (this.tyuudan)
						{
							break;
						}
						index = checked(index + 1);
					}
				}
				catch (Exception ex)
				{
					Interaction.MsgBox(ex.ToString());
				}
				csv.Close();
				this.ToolStripStatusLabel1.Text = "保存終了";
				this.SetButtonEnabled(true);
			}
		}

		private void Button9_Click(object sender, EventArgs e)
		{
			this.tyuudan = true;
		}
		private void Form1_Load(object sender, EventArgs e)
		{
			// The delimiter defaults to comma. readCSV treats anything other than the exact text
			// タブ as a comma.
			this.ComboBox7.Items.Add("カンマ");
			this.ComboBox7.Items.Add("タブ");
			this.ComboBox7.Text = "カンマ";
			this.ComboBox8.Items.Add("カンマ");
			this.ComboBox8.Items.Add("タブ");
			this.ComboBox8.Text = "カンマ";
		}
	}
}
