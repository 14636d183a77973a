/*
 * Tests drive Form1 end to end: each test writes Shift JIS files into its own temporary directory,
 * clicks the form's buttons, then checks the grid's DataTable, combo boxes or saved files. Each
 * file dialog is answered by a Windows Forms timer that finds the visible dialog, puts a path into
 * its name box by reflection and clicks accept. The answer must be queued before the click that
 * opens the dialog, because that click blocks until the dialog closes. Tests run one at a time so
 * that one test's timer never finds another test's dialog.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace WindowsApplication1
{
	/// <summary>
	/// Drives Form1 as a user does, with files of the test's own and dialogs answered from a timer.
	/// </summary>
	public class Form1Tests : IDisposable
	{
		static readonly Encoding Sjis = Encoding.GetEncoding("shift_jis");
		/// <summary>
		/// The Guid in "N" form is 32 hex digits with no hyphens, so each test instance gets its
		/// own folder and files never collide.
		/// </summary>
		readonly string dir = Path.Combine(Path.GetTempPath(), "wa1" + Guid.NewGuid().ToString("N"));
		readonly Form1 form = new Form1();

		public Form1Tests()
		{
			Directory.CreateDirectory(dir);
			// PerformClick raises Click only when the button can be selected, which needs the form
			// to be visible.
			form.Show();
		}

		public void Dispose()
		{
			form.Dispose();
		}

		string Write(string name, IEnumerable<string[]> rows, string delimiter = ",")
		{
			string file = Path.Combine(dir, name);
			// Fields are joined without quoting, so no field may hold the delimiter; for example,
			// {"a","b"} with "\t" becomes "a\tb".
			File.WriteAllLines(file, rows.Select(r => string.Join(delimiter, r)).ToArray(), Sjis);
			return file;
		}

		/// <summary>A master row: code in C31, name in C4, kana in C6, receipt code in C2, generic marker in C16.</summary>
		static string[] Master(string code, string name, string generic)
		{
			// Thirty-two columns make the read file offer C0 through C31.
			var r = Enumerable.Repeat("", 32).ToArray();
			r[31] = code;
			r[4] = name;
			r[6] = "カナ" + name;
			r[2] = "R" + name;
			r[16] = generic;
			return r;
		}

		static readonly string[][] Masters =
		{
			Master("111111111A01", "先発A", "0"),
			Master("111111111B02", "先発B", "0"),
			Master("111111111C03", "後発C", "1"),
			Master("222222222A01", "先発D", "0"),
			Master("333333333A01", "後発E", "1"),
			Master("", "空", "0"),
		};

		/// <summary>Runs act on the open dialog once it has settled, from a timer.</summary>
		static void Answer(Action<Form> act)
		{
			var t = new Timer { Interval = 100 };
			int seen = 0;
			t.Tick += (s, e) =>
			{
				var d = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Visible && f.GetType().Name == "DialogForm");
				// Acts on the fourth tick that finds the dialog visible, about 300 ms after it
				// first appears, so the dialog has time to settle.
				if (d == null || ++seen < 4) return;
				// The timer is stopped before act runs, so a slow act cannot trigger a second
				// answer.
				t.Stop();
				act(d);
			};
			t.Start();
		}

		static void AnswerFile(FileDialog dialog, string file, Action after = null)
		{
			Answer(d =>
			{
				var box = typeof(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic | BindingFlags.Instance);
				((ComboBox)box.GetValue(dialog)).Text = file;
				// Accepting closes the dialog and returns control to the click handler that opened
				// it.
				d.AcceptButton.PerformClick();
				// StopEndsALongRead uses this hook to start its stop timer just as the read
				// begins.
				after?.Invoke();
			});
		}

		DataTable Shown => (DataTable)form.DataGridView1.DataSource;

		void ReadMaster(IEnumerable<string[]> rows)
		{
			// The answer is queued first because the click does not return until the dialog
			// closes.
			AnswerFile(form.OpenFileDialog1, Write("master.csv", rows));
			form.Button1.PerformClick();
		}

		void ReadEdit(IEnumerable<string[]> rows)
		{
			AnswerFile(form.OpenFileDialog1, Write("edit.txt", rows, "\t"));
			// The delimiter box must say tab to match the "\t" used when writing this file.
			form.ComboBox8.Text = "タブ";
			form.Button6.PerformClick();
		}

		/// <summary>
		/// The first row shares only the nine-character prefix 111111111, the second matches a
		/// master code exactly and the third matches no prefix.
		/// </summary>
		static readonly string[][] Edits =
		{
			new[] { "111111111Z99", "後発X", "1" },
			new[] { "222222222A01", "先発D", "0" },
			new[] { "999999999A01", "不明", "1" },
		};

		[Fact]
		public void StartShowsCommaInBothDelimiterBoxes()
		{
			Assert.Equal("カンマ", form.ComboBox7.Text);
			Assert.Equal("カンマ", form.ComboBox8.Text);
		}

		[Fact]
		public void ReadingTheMasterListsItsColumns()
		{
			ReadMaster(Masters);
			Assert.Equal(Masters.Length, Shown.Rows.Count);
			Assert.Equal("先発D", Shown.Rows[3]["C4"]);
			Assert.Equal(32, form.ComboBox1.Items.Count);
			Assert.Equal("C31", form.ComboBox1.Items[31]);
			// Besides listing the columns, the read selects C31, the column that holds the codes.
			Assert.Equal("C31", form.ComboBox1.Text);

			// A blank first line is skipped, and the first record still sets the columns.
			ReadMaster(new[] { new[] { "" } }.Concat(Masters));
			Assert.Equal(Masters.Length, Shown.Rows.Count);
			Assert.Equal(32, form.ComboBox1.Items.Count);
		}

		[Fact]
		public void Make1JoinsBrandNamesByNineCharacterPrefix()
		{
			ReadMaster(Masters);
			form.Button2.PerformClick();
			// Generic rows (marker 1) and the row with an empty code get no entry, and names
			// sharing a prefix are joined with "．".
			Assert.Equal(new[] { "111111111A01|先発A．先発B|カナ先発A．カナ先発B", "222222222A01|先発D|カナ先発D" },
				Shown.Rows.Cast<DataRow>().Select(r => string.Join("|", r.ItemArray)));
		}

		[Fact]
		public void PrefixesMatchLiterallyWhateverTheyHold()
		{
			ReadMaster(new[] { Master("1'[*%]2345A", "甲", "0"), Master("1'[*%]2345B", "乙", "0"), Master("1xx*%]2345", "丙", "0") });
			form.Button2.PerformClick();
			// The first two codes share the prefix "1'[*%]234" and the third does not, so quotes,
			// brackets, asterisks and percent signs must match as plain characters.
			Assert.Equal(new[] { "甲．乙", "丙" }, Shown.Rows.Cast<DataRow>().Select(r => (string)r["漢字名称"]));
		}

		[Fact]
		public void Make2PairsEveryDrugWithItsBrandNames()
		{
			ReadMaster(Masters);
			form.Button2.PerformClick();
			form.Button5.PerformClick();
			Assert.Equal(Masters.Length, Shown.Rows.Count);
			// Column order is name, kana, generic label, brand names, brand kana, receipt code,
			// code.
			Assert.Equal(new object[] { "後発C", "カナ後発C", "後発", "先発A．先発B", "カナ先発A．カナ先発B", "R後発C", "111111111C03" }, Shown.Rows[2].ItemArray);
			// No brand row has the prefix 333333333, so both brand columns stay empty.
			Assert.Equal(new object[] { "後発E", "カナ後発E", "後発", "", "", "R後発E", "333333333A01" }, Shown.Rows[4].ItemArray);
			Assert.Equal("", Shown.Rows[3]["後発"]);
		}

		[Fact]
		public void SaveWritesTheShownTableAsQuotedShiftJisCsv()
		{
			ReadMaster(Masters);
			form.Button2.PerformClick();
			string saved = Path.Combine(dir, "dic.csv");
			AnswerFile(form.SaveFileDialog1, saved);
			form.Button3.PerformClick();
			Assert.Equal(new[] { "\"111111111A01\",\"先発A．先発B\",\"カナ先発A．カナ先発B\"", "\"222222222A01\",\"先発D\",\"カナ先発D\"" },
				File.ReadAllLines(saved, Sjis));

			ReadEdit(Edits);
			saved = Path.Combine(dir, "edit.csv");
			AnswerFile(form.SaveFileDialog1, saved);
			form.Button8.PerformClick();
			Assert.Equal("\"111111111Z99\",\"後発X\",\"1\"", File.ReadAllLines(saved, Sjis)[0]);
		}

		[Fact]
		public void ReadingTheEditFileOffersItsColumnsAndAdd()
		{
			ReadEdit(Edits);
			Assert.Equal(3, Shown.Rows.Count);
			// The two name boxes also offer 追加, which adds a new column, and the marker box also
			// offers なし.
			Assert.Equal(new object[] { "C0", "C1", "C2", "追加" }, form.ComboBox6.Items.Cast<object>());
			Assert.Equal(new object[] { "C0", "C1", "C2", "なし" }, form.ComboBox11.Items.Cast<object>());
			Assert.Equal("C0|追加|追加|なし", string.Join("|", form.ComboBox5.Text, form.ComboBox6.Text, form.ComboBox10.Text, form.ComboBox11.Text));
		}

		[Fact]
		public void MakeWritesBrandNamesIntoAddedOrChosenColumns()
		{
			ReadMaster(Masters);
			form.Button2.PerformClick();
			ReadEdit(Edits);
			form.Button7.PerformClick();
			// The added columns become C3 and C4, and the unmatched 999999999 row gets blanks.
			Assert.Equal(new[] { "先発A．先発B|カナ先発A．カナ先発B", "先発D|カナ先発D", "|" },
				Shown.Rows.Cast<DataRow>().Select(r => r["C3"] + "|" + r["C4"]));

			// Brand-name rows (marker other than 1 in C2) are left blank when the box is checked.
			form.ComboBox6.Text = "C3";
			form.ComboBox10.Text = "C4";
			form.ComboBox11.Text = "C2";
			form.TextBox4.Text = "1";
			// CheckBox1 is on at this point, so only rows whose C2 equals TextBox4's "1" are
			// filled.
			form.Button7.PerformClick();
			Assert.Equal(new[] { "先発A．先発B", "", "" }, Shown.Rows.Cast<DataRow>().Select(r => (string)r["C3"]));
			form.CheckBox1.Checked = false;
			form.Button7.PerformClick();
			Assert.Equal(new[] { "先発A．先発B", "先発D", "" }, Shown.Rows.Cast<DataRow>().Select(r => (string)r["C3"]));
		}

		[Theory]
		[InlineData("Button4")]
		[InlineData("Button9")]
		public void StopEndsALongRead(string button)
		{
			// 3000 rows make the read long enough to be stopped partway.
			var rows = Enumerable.Range(0, 3000).Select(i => Master("444444444A" + i, "薬" + i, "0")).ToList();
			// The stop button is looked up by name through a non-public property.
			var stop = (Button)form.GetType().GetProperty(button, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
			var t = new Timer { Interval = 1 };
			t.Tick += (s, e) => { t.Stop(); stop.PerformClick(); };
			var read = button == "Button4" ? form.Button1 : form.Button6;
			// The 1 ms timer starts only once the dialog is accepted, so the stop click lands
			// while reading is under way.
			AnswerFile(form.OpenFileDialog1, Write("long.csv", rows), t.Start);
			read.PerformClick();
			// A count strictly between none and all shows the read stopped partway, and the
			// re-enabled Button1 shows the form can read again.
			Assert.InRange(Shown.Rows.Count, 1, 2999);
			Assert.True(form.Button1.Enabled);
		}
	}
}
