using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;

namespace WindowsApplication1
{
    [DesignerGenerated()]
    public partial class Form1 : System.Windows.Forms.Form
    {
        // フォームがコンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        // Windows フォーム デザイナーで必要です。
        private System.ComponentModel.IContainer components;

        // メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
        // Windows フォーム デザイナーを使って変更できます。  
        // コード エディターを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.ComboBox8 = new System.Windows.Forms.ComboBox();
            this.ComboBox6 = new System.Windows.Forms.ComboBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.Button9 = new System.Windows.Forms.Button();
            this.Button8 = new System.Windows.Forms.Button();
            this.Button7 = new System.Windows.Forms.Button();
            this.ComboBox5 = new System.Windows.Forms.ComboBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.Button6 = new System.Windows.Forms.Button();
            this.TextBox3 = new System.Windows.Forms.TextBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label8 = new System.Windows.Forms.Label();
            this.ComboBox7 = new System.Windows.Forms.ComboBox();
            this.ComboBox4 = new System.Windows.Forms.ComboBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.Button5 = new System.Windows.Forms.Button();
            this.TextBox2 = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.ComboBox3 = new System.Windows.Forms.ComboBox();
            this.Button4 = new System.Windows.Forms.Button();
            this.Button3 = new System.Windows.Forms.Button();
            this.Button2 = new System.Windows.Forms.Button();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.ComboBox2 = new System.Windows.Forms.ComboBox();
            this.ComboBox1 = new System.Windows.Forms.ComboBox();
            this.Button1 = new System.Windows.Forms.Button();
            this.TextBox1 = new System.Windows.Forms.TextBox();
            this.DataGridView1 = new System.Windows.Forms.DataGridView();
            this.StatusStrip1 = new System.Windows.Forms.StatusStrip();
            this.ToolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.ToolStripStatusLabel2 = new System.Windows.Forms.ToolStripStatusLabel();
            this.OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.SaveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
            this.Label10 = new System.Windows.Forms.Label();
            this.ComboBox9 = new System.Windows.Forms.ComboBox();
            this.CheckBox1 = new System.Windows.Forms.CheckBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.Label12 = new System.Windows.Forms.Label();
            this.ComboBox10 = new System.Windows.Forms.ComboBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.Label14 = new System.Windows.Forms.Label();
            this.ComboBox11 = new System.Windows.Forms.ComboBox();
            this.TextBox4 = new System.Windows.Forms.TextBox();
            this.Label15 = new System.Windows.Forms.Label();
            this.TableLayoutPanel1.SuspendLayout();
            this.Panel1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            (( System.ComponentModel.ISupportInitialize)(this.DataGridView1)).BeginInit();
            this.StatusStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // TableLayoutPanel1
            // 
            this.TableLayoutPanel1.ColumnCount = 1;
            this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle( System.Windows.Forms.SizeType.Percent, 100f));
            this.TableLayoutPanel1.Controls.Add(this.Panel1, 0, 0);
            this.TableLayoutPanel1.Controls.Add(this.DataGridView1, 0, 1);
            this.TableLayoutPanel1.Controls.Add(this.StatusStrip1, 0, 2);
            this.TableLayoutPanel1.Dock =  System.Windows.Forms.DockStyle.Fill;
            this.TableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.TableLayoutPanel1.Name = "TableLayoutPanel1";
            this.TableLayoutPanel1.RowCount = 3;
            this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Absolute, 211f));
            this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Percent, 100f));
            this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Absolute, 20f));
            this.TableLayoutPanel1.Size = new System.Drawing.Size(542, 339);
            this.TableLayoutPanel1.TabIndex = 0;
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.GroupBox2);
            this.Panel1.Controls.Add(this.GroupBox1);
            this.Panel1.Dock =  System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new System.Drawing.Point(3, 3);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(536, 205);
            this.Panel1.TabIndex = 0;
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.TextBox4);
            this.GroupBox2.Controls.Add(this.Label14);
            this.GroupBox2.Controls.Add(this.Label15);
            this.GroupBox2.Controls.Add(this.ComboBox11);
            this.GroupBox2.Controls.Add(this.Label12);
            this.GroupBox2.Controls.Add(this.ComboBox10);
            this.GroupBox2.Controls.Add(this.Label13);
            this.GroupBox2.Controls.Add(this.Label11);
            this.GroupBox2.Controls.Add(this.CheckBox1);
            this.GroupBox2.Controls.Add(this.Label9);
            this.GroupBox2.Controls.Add(this.ComboBox8);
            this.GroupBox2.Controls.Add(this.ComboBox6);
            this.GroupBox2.Controls.Add(this.Label7);
            this.GroupBox2.Controls.Add(this.Button9);
            this.GroupBox2.Controls.Add(this.Button8);
            this.GroupBox2.Controls.Add(this.Button7);
            this.GroupBox2.Controls.Add(this.ComboBox5);
            this.GroupBox2.Controls.Add(this.Label6);
            this.GroupBox2.Controls.Add(this.Button6);
            this.GroupBox2.Controls.Add(this.TextBox3);
            this.GroupBox2.Location = new System.Drawing.Point(272, 10);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(238, 192);
            this.GroupBox2.TabIndex = 2;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "編集ファイル";
            // 
            // Label9
            // 
            this.Label9.AutoSize = true;
            this.Label9.Location = new System.Drawing.Point(101, 45);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(61, 12);
            this.Label9.TabIndex = 22;
            this.Label9.Text = "区切り記号";
            // 
            // ComboBox8
            // 
            this.ComboBox8.FormattingEnabled = true;
            this.ComboBox8.Location = new System.Drawing.Point(166, 41);
            this.ComboBox8.Name = "ComboBox8";
            this.ComboBox8.Size = new System.Drawing.Size(70, 20);
            this.ComboBox8.TabIndex = 21;
            // 
            // ComboBox6
            // 
            this.ComboBox6.FormattingEnabled = true;
            this.ComboBox6.Location = new System.Drawing.Point(163, 92);
            this.ComboBox6.Name = "ComboBox6";
            this.ComboBox6.Size = new System.Drawing.Size(64, 20);
            this.ComboBox6.TabIndex = 20;
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(166, 66);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(41, 12);
            this.Label7.TabIndex = 19;
            this.Label7.Text = "薬剤名";
            // 
            // Button9
            // 
            this.Button9.Location = new System.Drawing.Point(136, 161);
            this.Button9.Name = "Button9";
            this.Button9.Size = new System.Drawing.Size(56, 21);
            this.Button9.TabIndex = 18;
            this.Button9.Text = "中断";
            this.Button9.UseVisualStyleBackColor = true;
            // 
            // Button8
            // 
            this.Button8.Location = new System.Drawing.Point(73, 162);
            this.Button8.Name = "Button8";
            this.Button8.Size = new System.Drawing.Size(50, 20);
            this.Button8.TabIndex = 16;
            this.Button8.Text = "保存";
            this.Button8.UseVisualStyleBackColor = true;
            // 
            // Button7
            // 
            this.Button7.Location = new System.Drawing.Point(16, 161);
            this.Button7.Name = "Button7";
            this.Button7.Size = new System.Drawing.Size(51, 22);
            this.Button7.TabIndex = 17;
            this.Button7.Text = "作成";
            this.Button7.UseVisualStyleBackColor = true;
            // 
            // ComboBox5
            // 
            this.ComboBox5.FormattingEnabled = true;
            this.ComboBox5.Location = new System.Drawing.Point(12, 79);
            this.ComboBox5.Name = "ComboBox5";
            this.ComboBox5.Size = new System.Drawing.Size(64, 20);
            this.ComboBox5.TabIndex = 16;
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(14, 64);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(68, 12);
            this.Label6.TabIndex = 16;
            this.Label6.Text = "厚生省コード";
            // 
            // Button6
            // 
            this.Button6.Location = new System.Drawing.Point(16, 42);
            this.Button6.Name = "Button6";
            this.Button6.Size = new System.Drawing.Size(60, 20);
            this.Button6.TabIndex = 1;
            this.Button6.Text = "読み込み";
            this.Button6.UseVisualStyleBackColor = true;
            // 
            // TextBox3
            // 
            this.TextBox3.Location = new System.Drawing.Point(11, 19);
            this.TextBox3.Name = "TextBox3";
            this.TextBox3.Size = new System.Drawing.Size(221, 19);
            this.TextBox3.TabIndex = 0;
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label10);
            this.GroupBox1.Controls.Add(this.ComboBox9);
            this.GroupBox1.Controls.Add(this.Label8);
            this.GroupBox1.Controls.Add(this.ComboBox7);
            this.GroupBox1.Controls.Add(this.ComboBox4);
            this.GroupBox1.Controls.Add(this.Label5);
            this.GroupBox1.Controls.Add(this.Button5);
            this.GroupBox1.Controls.Add(this.TextBox2);
            this.GroupBox1.Controls.Add(this.Label4);
            this.GroupBox1.Controls.Add(this.Label3);
            this.GroupBox1.Controls.Add(this.ComboBox3);
            this.GroupBox1.Controls.Add(this.Button4);
            this.GroupBox1.Controls.Add(this.Button3);
            this.GroupBox1.Controls.Add(this.Button2);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.ComboBox2);
            this.GroupBox1.Controls.Add(this.ComboBox1);
            this.GroupBox1.Controls.Add(this.Button1);
            this.GroupBox1.Controls.Add(this.TextBox1);
            this.GroupBox1.Location = new System.Drawing.Point(12, 10);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(249, 192);
            this.GroupBox1.TabIndex = 1;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "辞書用ファイル";
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Location = new System.Drawing.Point(97, 43);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(61, 12);
            this.Label8.TabIndex = 17;
            this.Label8.Text = "区切り記号";
            // 
            // ComboBox7
            // 
            this.ComboBox7.FormattingEnabled = true;
            this.ComboBox7.Location = new System.Drawing.Point(162, 39);
            this.ComboBox7.Name = "ComboBox7";
            this.ComboBox7.Size = new System.Drawing.Size(70, 20);
            this.ComboBox7.TabIndex = 16;
            // 
            // ComboBox4
            // 
            this.ComboBox4.FormattingEnabled = true;
            this.ComboBox4.Location = new System.Drawing.Point(16, 117);
            this.ComboBox4.Name = "ComboBox4";
            this.ComboBox4.Size = new System.Drawing.Size(64, 20);
            this.ComboBox4.TabIndex = 15;
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(15, 104);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(51, 12);
            this.Label5.TabIndex = 14;
            this.Label5.Text = "レセコード";
            // 
            // Button5
            // 
            this.Button5.Location = new System.Drawing.Point(76, 141);
            this.Button5.Name = "Button5";
            this.Button5.Size = new System.Drawing.Size(47, 21);
            this.Button5.TabIndex = 13;
            this.Button5.Text = "作成２";
            this.Button5.UseVisualStyleBackColor = true;
            // 
            // TextBox2
            // 
            this.TextBox2.Location = new System.Drawing.Point(174, 117);
            this.TextBox2.Name = "TextBox2";
            this.TextBox2.Size = new System.Drawing.Size(66, 19);
            this.TextBox2.TabIndex = 12;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(154, 102);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(89, 12);
            this.Label4.TabIndex = 11;
            this.Label4.Text = "後発薬識別文字";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(182, 66);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(41, 12);
            this.Label3.TabIndex = 10;
            this.Label3.Text = "後発薬";
            // 
            // ComboBox3
            // 
            this.ComboBox3.FormattingEnabled = true;
            this.ComboBox3.Location = new System.Drawing.Point(172, 79);
            this.ComboBox3.Name = "ComboBox3";
            this.ComboBox3.Size = new System.Drawing.Size(65, 20);
            this.ComboBox3.TabIndex = 9;
            // 
            // Button4
            // 
            this.Button4.Location = new System.Drawing.Point(184, 140);
            this.Button4.Name = "Button4";
            this.Button4.Size = new System.Drawing.Size(56, 21);
            this.Button4.TabIndex = 8;
            this.Button4.Text = "中断";
            this.Button4.UseVisualStyleBackColor = true;
            // 
            // Button3
            // 
            this.Button3.Location = new System.Drawing.Point(129, 141);
            this.Button3.Name = "Button3";
            this.Button3.Size = new System.Drawing.Size(50, 20);
            this.Button3.TabIndex = 7;
            this.Button3.Text = "保存";
            this.Button3.UseVisualStyleBackColor = true;
            // 
            // Button2
            // 
            this.Button2.Location = new System.Drawing.Point(15, 140);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(51, 22);
            this.Button2.TabIndex = 6;
            this.Button2.Text = "作成1";
            this.Button2.UseVisualStyleBackColor = true;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(115, 64);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(41, 12);
            this.Label2.TabIndex = 5;
            this.Label2.Text = "薬剤名";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(9, 65);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(68, 12);
            this.Label1.TabIndex = 4;
            this.Label1.Text = "厚生省コード";
            // 
            // ComboBox2
            // 
            this.ComboBox2.FormattingEnabled = true;
            this.ComboBox2.Location = new System.Drawing.Point(95, 79);
            this.ComboBox2.Name = "ComboBox2";
            this.ComboBox2.Size = new System.Drawing.Size(66, 20);
            this.ComboBox2.TabIndex = 3;
            // 
            // ComboBox1
            // 
            this.ComboBox1.FormattingEnabled = true;
            this.ComboBox1.Location = new System.Drawing.Point(16, 79);
            this.ComboBox1.Name = "ComboBox1";
            this.ComboBox1.Size = new System.Drawing.Size(64, 20);
            this.ComboBox1.TabIndex = 2;
            // 
            // Button1
            // 
            this.Button1.Location = new System.Drawing.Point(10, 41);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(70, 21);
            this.Button1.TabIndex = 1;
            this.Button1.Text = "読み込み";
            this.Button1.UseVisualStyleBackColor = true;
            // 
            // TextBox1
            // 
            this.TextBox1.Location = new System.Drawing.Point(6, 18);
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.Size = new System.Drawing.Size(223, 19);
            this.TextBox1.TabIndex = 0;
            // 
            // DataGridView1
            // 
            this.DataGridView1.ColumnHeadersHeightSizeMode =  System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.DataGridView1.Dock =  System.Windows.Forms.DockStyle.Fill;
            this.DataGridView1.Location = new System.Drawing.Point(3, 214);
            this.DataGridView1.Name = "DataGridView1";
            this.DataGridView1.RowTemplate.Height = 21;
            this.DataGridView1.Size = new System.Drawing.Size(536, 102);
            this.DataGridView1.TabIndex = 1;
            // 
            // StatusStrip1
            // 
            this.StatusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.ToolStripStatusLabel1, this.ToolStripStatusLabel2});
            this.StatusStrip1.Location = new System.Drawing.Point(0, 319);
            this.StatusStrip1.Name = "StatusStrip1";
            this.StatusStrip1.Size = new System.Drawing.Size(542, 20);
            this.StatusStrip1.TabIndex = 2;
            this.StatusStrip1.Text = "StatusStrip1";
            // 
            // ToolStripStatusLabel1
            // 
            this.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1";
            this.ToolStripStatusLabel1.Size = new System.Drawing.Size(117, 15);
            this.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1";
            // 
            // ToolStripStatusLabel2
            // 
            this.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2";
            this.ToolStripStatusLabel2.Size = new System.Drawing.Size(117, 15);
            this.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2";
            // 
            // OpenFileDialog1
            // 
            this.OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Location = new System.Drawing.Point(95, 102);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(64, 12);
            this.Label10.TabIndex = 19;
            this.Label10.Text = "薬剤名読み";
            // 
            // ComboBox9
            // 
            this.ComboBox9.FormattingEnabled = true;
            this.ComboBox9.Location = new System.Drawing.Point(95, 117);
            this.ComboBox9.Name = "ComboBox9";
            this.ComboBox9.Size = new System.Drawing.Size(66, 20);
            this.ComboBox9.TabIndex = 18;
            // 
            // CheckBox1
            // 
            this.CheckBox1.AutoSize = true;
            this.CheckBox1.Checked = true;
            this.CheckBox1.CheckState =  System.Windows.Forms.CheckState.Checked;
            this.CheckBox1.Location = new System.Drawing.Point(11, 139);
            this.CheckBox1.Name = "CheckBox1";
            this.CheckBox1.Size = new System.Drawing.Size(156, 16);
            this.CheckBox1.TabIndex = 23;
            this.CheckBox1.Text = "先発薬の場合は空欄にする";
            this.CheckBox1.UseVisualStyleBackColor = true;
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(158, 78);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(76, 12);
            this.Label11.TabIndex = 24;
            this.Label11.Text = "書き込みカラム";
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(160, 126);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(76, 12);
            this.Label12.TabIndex = 27;
            this.Label12.Text = "書き込みカラム";
            // 
            // ComboBox10
            // 
            this.ComboBox10.FormattingEnabled = true;
            this.ComboBox10.Location = new System.Drawing.Point(165, 140);
            this.ComboBox10.Name = "ComboBox10";
            this.ComboBox10.Size = new System.Drawing.Size(64, 20);
            this.ComboBox10.TabIndex = 26;
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(167, 114);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(60, 12);
            this.Label13.TabIndex = 25;
            this.Label13.Text = "薬剤名カナ";
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(93, 66);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(41, 12);
            this.Label14.TabIndex = 21;
            this.Label14.Text = "後発薬";
            // 
            // ComboBox11
            // 
            this.ComboBox11.FormattingEnabled = true;
            this.ComboBox11.Location = new System.Drawing.Point(83, 79);
            this.ComboBox11.Name = "ComboBox11";
            this.ComboBox11.Size = new System.Drawing.Size(65, 20);
            this.ComboBox11.TabIndex = 20;
            // 
            // TextBox4
            // 
            this.TextBox4.Location = new System.Drawing.Point(82, 116);
            this.TextBox4.Name = "TextBox4";
            this.TextBox4.Size = new System.Drawing.Size(66, 19);
            this.TextBox4.TabIndex = 21;
            // 
            // Label15
            // 
            this.Label15.AutoSize = true;
            this.Label15.Location = new System.Drawing.Point(62, 101);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(89, 12);
            this.Label15.TabIndex = 20;
            this.Label15.Text = "後発薬識別文字";
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 12f);
            this.AutoScaleMode =  System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(542, 339);
            this.Controls.Add(this.TableLayoutPanel1);
            this.Name = "Form1";
            this.Text = "ジェネリック辞書作成";
            this.TableLayoutPanel1.ResumeLayout(false);
            this.TableLayoutPanel1.PerformLayout();
            this.Panel1.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            (( System.ComponentModel.ISupportInitialize)(this.DataGridView1)).EndInit();
            this.StatusStrip1.ResumeLayout(false);
            this.StatusStrip1.PerformLayout();
            this.ResumeLayout(false);

        }

        internal virtual System.Windows.Forms.TableLayoutPanel TableLayoutPanel1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TableLayoutPanel1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _TableLayoutPanel1 = value; } }
        private System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;
        internal virtual System.Windows.Forms.Panel Panel1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Panel1 = value; } }
        private System.Windows.Forms.Panel _Panel1;
        internal virtual System.Windows.Forms.TextBox TextBox1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _TextBox1 = value; } }
        private System.Windows.Forms.TextBox _TextBox1;
        internal virtual System.Windows.Forms.DataGridView DataGridView1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _DataGridView1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _DataGridView1 = value; } }
        private System.Windows.Forms.DataGridView _DataGridView1;
        internal virtual System.Windows.Forms.StatusStrip StatusStrip1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _StatusStrip1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _StatusStrip1 = value; } }
        private System.Windows.Forms.StatusStrip _StatusStrip1;
        internal virtual System.Windows.Forms.GroupBox GroupBox1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox1 = value; } }
        private System.Windows.Forms.GroupBox _GroupBox1;
        internal virtual System.Windows.Forms.Button Button4 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button4 != null) { _Button4.Click -= Button4_Click; } _Button4 = value; if (_Button4 != null) { _Button4.Click += Button4_Click; } } }
        private System.Windows.Forms.Button _Button4;
        internal virtual System.Windows.Forms.Button Button3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button3 != null) { _Button3.Click -= Button3_Click; } _Button3 = value; if (_Button3 != null) { _Button3.Click += Button3_Click; } } }
        private System.Windows.Forms.Button _Button3;
        internal virtual System.Windows.Forms.Button Button2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button2 != null) { _Button2.Click -= Button2_Click; } _Button2 = value; if (_Button2 != null) { _Button2.Click += Button2_Click; } } }
        private System.Windows.Forms.Button _Button2;
        internal virtual System.Windows.Forms.Label Label2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label2 = value; } }
        private System.Windows.Forms.Label _Label2;
        internal virtual System.Windows.Forms.Label Label1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label1 = value; } }
        private System.Windows.Forms.Label _Label1;
        internal virtual System.Windows.Forms.ComboBox ComboBox2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox2 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox2;
        internal virtual System.Windows.Forms.ComboBox ComboBox1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox1 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox1;
        internal virtual System.Windows.Forms.Button Button1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button1 != null) { _Button1.Click -= Button1_Click; } _Button1 = value; if (_Button1 != null) { _Button1.Click += Button1_Click; } } }
        private System.Windows.Forms.Button _Button1;
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _OpenFileDialog1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _OpenFileDialog1 = value; } }
        private System.Windows.Forms.OpenFileDialog _OpenFileDialog1;
        internal virtual System.Windows.Forms.SaveFileDialog SaveFileDialog1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _SaveFileDialog1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _SaveFileDialog1 = value; } }
        private System.Windows.Forms.SaveFileDialog _SaveFileDialog1;
        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ToolStripStatusLabel1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ToolStripStatusLabel1 = value; } }
        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel1;
        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ToolStripStatusLabel2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ToolStripStatusLabel2 = value; } }
        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel2;
        internal virtual System.Windows.Forms.TextBox TextBox2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _TextBox2 = value; } }
        private System.Windows.Forms.TextBox _TextBox2;
        internal virtual System.Windows.Forms.Label Label4 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label4 = value; } }
        private System.Windows.Forms.Label _Label4;
        internal virtual System.Windows.Forms.Label Label3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label3 = value; } }
        private System.Windows.Forms.Label _Label3;
        internal virtual System.Windows.Forms.ComboBox ComboBox3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox3 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox3;
        internal virtual System.Windows.Forms.Button Button5 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button5 != null) { _Button5.Click -= Button5_Click; } _Button5 = value; if (_Button5 != null) { _Button5.Click += Button5_Click; } } }
        private System.Windows.Forms.Button _Button5;
        internal virtual System.Windows.Forms.ComboBox ComboBox4 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox4 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox4;
        internal virtual System.Windows.Forms.Label Label5 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label5 = value; } }
        private System.Windows.Forms.Label _Label5;
        internal virtual System.Windows.Forms.GroupBox GroupBox2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox2 = value; } }
        private System.Windows.Forms.GroupBox _GroupBox2;
        internal virtual System.Windows.Forms.Button Button9 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button9; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button9 != null) { _Button9.Click -= Button9_Click; } _Button9 = value; if (_Button9 != null) { _Button9.Click += Button9_Click; } } }
        private System.Windows.Forms.Button _Button9;
        internal virtual System.Windows.Forms.Button Button8 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button8; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button8 != null) { _Button8.Click -= Button8_Click; } _Button8 = value; if (_Button8 != null) { _Button8.Click += Button8_Click; } } }
        private System.Windows.Forms.Button _Button8;
        internal virtual System.Windows.Forms.Button Button7 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button7; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button7 != null) { _Button7.Click -= Button7_Click; } _Button7 = value; if (_Button7 != null) { _Button7.Click += Button7_Click; } } }
        private System.Windows.Forms.Button _Button7;
        internal virtual System.Windows.Forms.ComboBox ComboBox5 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox5 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox5;
        internal virtual System.Windows.Forms.Label Label6 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label6 = value; } }
        private System.Windows.Forms.Label _Label6;
        internal virtual System.Windows.Forms.Button Button6 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { if (_Button6 != null) { _Button6.Click -= Button6_Click; } _Button6 = value; if (_Button6 != null) { _Button6.Click += Button6_Click; } } }
        private System.Windows.Forms.Button _Button6;
        internal virtual System.Windows.Forms.TextBox TextBox3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _TextBox3 = value; } }
        private System.Windows.Forms.TextBox _TextBox3;
        internal virtual System.Windows.Forms.ComboBox ComboBox6 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox6 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox6;
        internal virtual System.Windows.Forms.Label Label7 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label7; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label7 = value; } }
        private System.Windows.Forms.Label _Label7;
        internal virtual System.Windows.Forms.Label Label8 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label8; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label8 = value; } }
        private System.Windows.Forms.Label _Label8;
        internal virtual System.Windows.Forms.ComboBox ComboBox7 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox7; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox7 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox7;
        internal virtual System.Windows.Forms.Label Label9 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label9; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label9 = value; } }
        private System.Windows.Forms.Label _Label9;
        internal virtual System.Windows.Forms.ComboBox ComboBox8 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox8; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox8 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox8;
        internal virtual System.Windows.Forms.Label Label10 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label10; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label10 = value; } }
        private System.Windows.Forms.Label _Label10;
        internal virtual System.Windows.Forms.ComboBox ComboBox9 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox9; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox9 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox9;
        internal virtual System.Windows.Forms.CheckBox CheckBox1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _CheckBox1 = value; } }
        private System.Windows.Forms.CheckBox _CheckBox1;
        internal virtual System.Windows.Forms.Label Label12 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label12; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label12 = value; } }
        private System.Windows.Forms.Label _Label12;
        internal virtual System.Windows.Forms.ComboBox ComboBox10 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox10; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox10 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox10;
        internal virtual System.Windows.Forms.Label Label13 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label13; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label13 = value; } }
        private System.Windows.Forms.Label _Label13;
        internal virtual System.Windows.Forms.Label Label11 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label11; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label11 = value; } }
        private System.Windows.Forms.Label _Label11;
        internal virtual System.Windows.Forms.Label Label14 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label14; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label14 = value; } }
        private System.Windows.Forms.Label _Label14;
        internal virtual System.Windows.Forms.ComboBox ComboBox11 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox11; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _ComboBox11 = value; } }
        private System.Windows.Forms.ComboBox _ComboBox11;
        internal virtual System.Windows.Forms.TextBox TextBox4 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _TextBox4 = value; } }
        private System.Windows.Forms.TextBox _TextBox4;
        internal virtual System.Windows.Forms.Label Label15 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label15; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set { _Label15 = value; } }
        private System.Windows.Forms.Label _Label15;
    }
}
