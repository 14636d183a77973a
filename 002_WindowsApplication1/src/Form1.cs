/*
 * Loads delimited Shift_JIS text files into DataTables, builds lookup tables from them, and saves
 * whichever table the grid shows as a quoted CSV. Button1 reads the first file into sdt. Button2
 * groups sdt rows whose flag column differs from the marker text into ddt, keyed by code. Button5
 * and Button7 then look names up in ddt, so Button2 must run first or every lookup comes back
 * empty. Button5 builds d2dt from sdt; Button7 writes names into the second file's table d3dt in
 * place. Every long loop shares the tyuudan flag that the two stop buttons set.
 */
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
		public Form1()
		{
			// Form1_Load fills the delimiter combo boxes. The four tables are created once here
			// and then cleared and refilled, never replaced, so the grid binding and the ddt
			// lookups always refer to the same objects.
			Load += Form1_Load;
			sdt = new DataTable();
			ddt = new DataTable();
			d2dt = new DataTable();
			d3dt = new DataTable();
			InitializeComponent();
		}
		private string filename1;

		private string filename2;

		/// <summary>
		/// Only Button4_Click and Button9_Click set this to true. Each loop resets it to false on
		/// entry and tests it after Application.DoEvents, which is what lets a stop click be
		/// handled in the middle of a loop.
		/// </summary>
		private bool tyuudan;

		/// <summary>
		/// The c_ fields hold column names such as "C31", copied from the combo boxes when Button2
		/// is clicked. make_generic_dic reuses whatever the last Button2 click left in them.
		/// </summary>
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

		/// <summary>
		/// sdt holds the first file, ddt the grouped lookup, d2dt the output of make_generic_dic,
		/// and d3dt the second file, which is edited in place.
		/// </summary>
		private DataTable sdt;

		private DataTable ddt;

		private DataTable d2dt;

		private DataTable d3dt;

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
				for (int i = 0; i < this.sdt.Columns.Count; i++)
				{
					this.ComboBox1.Items.Add("C" + i);
					this.ComboBox2.Items.Add("C" + i);
					this.ComboBox3.Items.Add("C" + i);
					this.ComboBox4.Items.Add("C" + i);
					this.ComboBox9.Items.Add("C" + i);
				}
				// These defaults are plain text. If the file has fewer columns, the name still
				// points to a column that does not exist, and the later row[...] lookup throws
				// inside the builders' catch blocks.
				this.ComboBox1.Text = "C31";
				this.ComboBox2.Text = "C4";
				this.ComboBox3.Text = "C16";
				this.ComboBox4.Text = "C2";
				this.ComboBox9.Text = "C6";
				this.TextBox2.Text = "1";
			}
		}

		/// <summary>
		/// sw 1 reads filename1 into sdt using ComboBox7's delimiter, and sw 2 reads filename2 into
		/// d3dt using ComboBox8's. Any other value returns before any table is touched.
		/// </summary>
		private void readCSV(int sw)
		{
			var encoding = System.Text.Encoding.GetEncoding("shift_jis");
			this.ToolStripStatusLabel1.Text = "読み込み中";
			string path;
			string delim;
			if (sw == 1)
			{
				this.sdt.Clear();
				this.sdt.Columns.Clear();
				path = this.filename1;
				// Only the exact text "タブ" selects tab. Anything else, including text typed into
				// the box, falls back to comma.
				if (this.ComboBox7.Text == "タブ")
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
				this.d3dt.Clear();
				this.d3dt.Columns.Clear();
				path = this.filename2;
				if (this.ComboBox8.Text == "タブ")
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
				using (var parser = new TextFieldParser(path, encoding))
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
						if ((sw == 1 ? this.sdt : this.d3dt).Columns.Count == 0)
						{
							for (int i = 0; i < fields.Length; i++)
							{
								if (sw == 1)
								{
									this.sdt.Columns.Add("C" + i);
								}
								else
								{
									this.d3dt.Columns.Add("C" + i);
								}
							}
						}
						if (sw == 1)
						{
							int count = this.sdt.Columns.Count;
							// Longer records are cut to the table width; shorter ones leave their
							// trailing columns unset. With five columns, a 7-field record loses
							// fields 5 and 6, and a 3-field record leaves C3 and C4 empty.
							if (fields.Length > count)
							{
								Array.Resize(ref fields, count);
							}
							this.sdt.Rows.Add(fields);
						}
						else
						{
							int count = this.d3dt.Columns.Count;
							if (fields.Length > count)
							{
								Array.Resize(ref fields, count);
							}
							this.d3dt.Rows.Add(fields);
						}
						// LineNumber is the number of the next line to read and becomes -1 once
						// the input is exhausted, so after the last record the status can show -1.
						this.ToolStripStatusLabel2.Text = parser.LineNumber.ToString();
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
				// Only a malformed line is caught. Reading stops there and the rows already added
				// stay in the table, while other exceptions, such as a missing file, propagate to
				// the click handler.
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}
			this.ToolStripStatusLabel1.Text = "読み込み終了";
		}

		/// <summary>
		/// Button4 and Button9 are left out so that a stop click stays possible while a loop runs.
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
		/// Makes a value usable inside a quoted LIKE literal in a DataTable filter. The wildcards
		/// and brackets are wrapped in brackets, and a single quote is doubled so it cannot end the
		/// literal. For example, "A*1'" becomes "A[*]1''".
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
		/// Builds ddt with one row per 9-character code prefix. A row from the first file counts
		/// only if its flag column is not equal to t_kouhatu and its code is non-empty. The first
		/// such row stores its full code and names. Later rows with the same prefix append their
		/// names after a full-width period, so codes 123456789A and 123456789B give one row with
		/// the code 123456789A and the names "X．Y".
		/// </summary>
		private void check_non_generic()
		{
			string[] values = new string[3];
			this.ToolStripStatusLabel1.Text = "収集中";
			this.ddt.Clear();
			this.ddt.Columns.Clear();
			this.ddt.Columns.Add("薬価基準コード");
			this.ddt.Columns.Add("漢字名称");
			this.ddt.Columns.Add("カナ名称");
			this.tyuudan = false;
			try
			{
				for (int index = 0; index < this.sdt.Rows.Count; index++)
				{
					DataRow row = this.sdt.Rows[index];
					object kouhatu = row[this.c_kouhatu];
					object code = row[this.c_code];
					// The false argument makes both comparisons binary, so they are case-sensitive
					// and width-sensitive.
					if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(kouhatu, this.t_kouhatu, false), Operators.CompareObjectNotEqual(code, "", false))))
					{
						// Strings.Left returns the whole string when it is shorter than 9
						// characters. The trailing % turns the filter into a prefix match against
						// stored codes.
						string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
						DataRow[] matches = this.ddt.Select(filter);
						if (matches.Length > 0)
						{
							matches[0]["漢字名称"] = Operators.ConcatenateObject(Operators.ConcatenateObject(matches[0]["漢字名称"], "．"), row[this.c_name]);
							matches[0]["カナ名称"] = Operators.ConcatenateObject(Operators.ConcatenateObject(matches[0]["カナ名称"], "．"), row[this.c_namek]);
						}
						else
						{
							values[0] = Conversions.ToString(code);
							values[1] = Conversions.ToString(row[this.c_name]);
							values[2] = Conversions.ToString(row[this.c_namek]);
							this.ddt.Rows.Add(values);
						}
					}
					this.ToolStripStatusLabel2.Text = index.ToString();
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.ToString());
			}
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
		/// Adds one d2dt row for every sdt row, marked or not. Each row carries the ddt names of
		/// its code prefix, or empty strings when no prefix matches.
		/// </summary>
		private void make_generic_dic()
		{
			string[] values = new string[7];
			this.ToolStripStatusLabel1.Text = "作成中";
			this.d2dt.Clear();
			this.d2dt.Columns.Clear();
			this.d2dt.Columns.Add("漢字名称");
			this.d2dt.Columns.Add("カナ名称");
			this.d2dt.Columns.Add("後発");
			this.d2dt.Columns.Add("先発薬名");
			this.d2dt.Columns.Add("先発薬名カナ");
			this.d2dt.Columns.Add("医薬品コード");
			this.d2dt.Columns.Add("薬価基準コード");
			this.tyuudan = false;
			try
			{
				for (int index = 0; index < this.sdt.Rows.Count; index++)
				{
					DataRow row = this.sdt.Rows[index];
					object code = row[this.c_code];
					// For an empty code the filter becomes "like '%'", which matches every ddt
					// row, so that row takes the names of the first ddt row.
					string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
					DataRow[] matches = this.ddt.Select(filter);
					values[0] = Conversions.ToString(row[this.c_name]);
					values[1] = Conversions.ToString(row[this.c_namek]);
					object kouhatu = row[this.c_kouhatu];
					// Only a flag exactly equal to t_kouhatu is labelled 後発. Every other value,
					// including an empty one, gives an empty string.
					if (Operators.ConditionalCompareObjectEqual(kouhatu, this.t_kouhatu, false))
					{
						values[2] = "後発";
					}
					else
					{
						values[2] = "";
					}
					if (matches.Length > 0)
					{
						values[3] = Conversions.ToString(matches[0]["漢字名称"]);
						values[4] = Conversions.ToString(matches[0]["カナ名称"]);
					}
					else
					{
						values[3] = "";
						values[4] = "";
					}
					// The c_rcode column fills 医薬品コード, and the full code, not its 9-character
					// prefix, fills 薬価基準コード.
					values[5] = Conversions.ToString(row[this.c_rcode]);
					values[6] = Conversions.ToString(row[this.c_code]);
					this.d2dt.Rows.Add(values);
					this.ToolStripStatusLabel2.Text = index.ToString();
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.ToString());
			}
			this.DataGridView1.DataSource = this.sdt;
			this.DataGridView1.DataSource = this.d2dt;
			this.ToolStripStatusLabel1.Text = "作成終了";
		}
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
				for (int i = 0; i < this.d3dt.Columns.Count; i++)
				{
					this.ComboBox5.Items.Add("C" + i);
					this.ComboBox6.Items.Add("C" + i);
					this.ComboBox10.Items.Add("C" + i);
					this.ComboBox11.Items.Add("C" + i);
				}
				// The extra items are handled by Button7: "追加" asks for a new column, and "なし"
				// means no flag column is checked.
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
			// Each new column is named after the column count at that moment. With C0 to C4,
			// choosing 追加 for both puts the names in C5 and the kana in C6. Another click adds C7
			// and C8, and every added column is saved.
			if (this.ComboBox6.Text == "追加")
			{
				this.c2_name = "C" + this.d3dt.Columns.Count;
				this.d3dt.Columns.Add("C" + this.d3dt.Columns.Count);
			}
			if (this.ComboBox10.Text == "追加")
			{
				this.c2_namek = "C" + this.d3dt.Columns.Count;
				this.d3dt.Columns.Add("C" + this.d3dt.Columns.Count);
			}
			this.make_generic_dic_2();
			this.SetButtonEnabled(true);
		}
		/// <summary>
		/// Overwrites the chosen columns of every d3dt row, so their earlier values are lost. A row
		/// gets the ddt names only when its prefix matches and fill is true; otherwise it gets
		/// empty strings.
		/// </summary>
		private void make_generic_dic_2()
		{
			this.ToolStripStatusLabel1.Text = "作成中";
			this.tyuudan = false;
			bool fill;
			try
			{
				for (int index = 0; index < this.d3dt.Rows.Count; index++)
				{
					DataRow row = this.d3dt.Rows[index];
					object code = row[this.c2_code];
					string filter = "薬価基準コード like '" + EscapeLikeValue(Strings.Left(Conversions.ToString(code), 9)) + "%'";
					// With "なし" every matched row is filled. Otherwise, when CheckBox1 is checked,
					// a row whose flag differs from TextBox4 is blanked; when it is unchecked,
					// every matched row is filled.
					if (this.c2_kouhatu == "なし")
					{
						fill = true;
					}
					else if (Conversions.ToBoolean(Operators.AndObject(this.CheckBox1.Checked, Operators.CompareObjectNotEqual(row[this.c2_kouhatu], this.TextBox4.Text, false))))
					{
						fill = false;
					}
					else
					{
						fill = true;
					}
					DataRow[] matches = this.ddt.Select(filter);
					if (matches.Length > 0 && fill)
					{
						row[this.c2_name] = matches[0]["漢字名称"];
						row[this.c2_namek] = matches[0]["カナ名称"];
					}
					else
					{
						row[this.c2_name] = "";
						row[this.c2_namek] = "";
					}
					this.ToolStripStatusLabel2.Text = index.ToString();
					Application.DoEvents();
					if (this.tyuudan)
					{
						break;
					}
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
		/// Writes the table bound to the grid, whichever builder ran last, overwriting the chosen
		/// file. It always uses comma, never the combo box choice, and writes no header row. Each
		/// field is wrapped in double quotes, so a row holding A and B is written as "A","B".
		/// </summary>
		private void save_csv()
		{
			if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
			{
				bool append = false;
				var encoding = System.Text.Encoding.GetEncoding("Shift-JIS");
				StreamWriter csv = Microsoft.VisualBasic.FileIO.FileSystem.OpenTextFileWriter(this.SaveFileDialog1.FileName, append, encoding);
				this.SetButtonEnabled(false);
				this.ToolStripStatusLabel1.Text = "保存中";
				this.tyuudan = false;
				try
				{
					// The bound object must be a DataTable. A table's Rows has no uncommitted new-row
					// placeholder, so that row is never written.
					DataTable table = (DataTable)this.DataGridView1.DataSource;
					for (int index = 0; index < table.Rows.Count; index++)
					{
						string line = "";
						for (int column = 0; column < table.Columns.Count; column++)
						{
							line = line + "\"";
							line = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(line, table.Rows[index][column]), "\""));
							if (column < table.Columns.Count - 1)
							{
								line += ",";
							}
						}
						csv.WriteLine(line);
						this.ToolStripStatusLabel2.Text = index.ToString();
						Application.DoEvents();
						if (this.tyuudan)
						{
							break;
						}
					}
				}
				catch (Exception ex)
				{
					Interaction.MsgBox(ex.ToString());
				}
				// The writer is closed after a stop click or a caught exception as well, so the
				// file keeps the lines written up to that point.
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
			// Both delimiter boxes start as "カンマ", so readCSV uses comma unless "タブ" is chosen.
			this.ComboBox7.Items.Add("カンマ");
			this.ComboBox7.Items.Add("タブ");
			this.ComboBox7.Text = "カンマ";
			this.ComboBox8.Items.Add("カンマ");
			this.ComboBox8.Items.Add("タブ");
			this.ComboBox8.Text = "カンマ";
		}
	}
}
