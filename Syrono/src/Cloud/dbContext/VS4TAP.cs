#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System;
	using System.Data.Linq;
	using System.ComponentModel;
	
	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TAP")]
	public partial class VS4TAP : INotifyPropertyChanging, INotifyPropertyChanged
	{
		
		/// <summary>
		/// One event-args object shared by every setter, so raising PropertyChanging allocates
		/// nothing. Because it is static and built with an empty name, a handler cannot learn from
		/// it which column is about to change, only that this entity is changing.
		/// </summary>
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
		
		/// <summary>
		/// Backing field for the primary key column. LINQ to SQL writes it directly when it
		/// materializes a row, so a freshly loaded entity does not pass through the TAPNCode
		/// setter.
		/// </summary>
		private string _TAPNCode;
		
		private string _TAPNTCmpCode;
		
		private string _TAPNTAPTCode;
		
		private string _TAPNIntro;
		
		private string _TAPNName;
		
		private string _TAPNName2;
		
		private string _TAPNIntroName;
		
		/// <summary>
		/// Nullable fields such as this one hold null when the column is NULL. short matches SQL
		/// smallint, so the range is -32768 to 32767.
		/// </summary>
		private System.Nullable<short> _TAPNType;
		
		private string _TAPNTBsTCode;
		
		private string _TAPNOwnerName;
		
		private string _TAPNDocCode;
		
		private string _TAPNContactName;
		
		private string _TAPNTaxNo;
		
		private string _TAPNAccountCode;
		
		private string _TAPNTAPGCode;
		
		private string _TAPNTAPCCode;
		
		private string _TAPNAddressBill;
		
		private string _TAPNAddressDeliver;
		
		private string _TAPNAddress;
		
		private string _TAPNSubProvince;
		
		private string _TAPNCity;
		
		private string _TAPNPostalCode;
		
		private string _TAPNStaCode;
		
		private string _TAPNTCouCode;
		
		private string _TAPNWebsite;
		
		private string _TAPNEmail;
		
		private string _TAPNPhone;
		
		private string _TAPNFax;
		
		private string _TAPNImage1;
		
		/// <summary>
		/// float matches the 4-byte SQL real type of the Real columns, about seven significant
		/// digits, so 12.3456789 is held as roughly 12.34568.
		/// </summary>
		private System.Nullable<float> _TAPNDiscountPC;
		
		private System.Nullable<short> _TAPNDiscountDay;
		
		private System.Nullable<short> _TAPNCreditDay;
		
		private string _TAPNLimitTCurCode;
		
		/// <summary>
		/// double matches the 8-byte SQL float type of the Float column, giving about fifteen
		/// significant digits, unlike the single-precision real columns.
		/// </summary>
		private System.Nullable<double> _TAPNSpecialTaxRate;
		
		private string _TAPNPaymentNote;
		
		private string _TAPNStatementNote;
		
		private string _TAPNDeliveryNote;
		
		private System.Nullable<float> _TAPNQualityScore;
		
		private System.Nullable<float> _TAPNDeliveryScore;
		
		private System.Nullable<float> _TAPNTotalScore;
		
		private System.Nullable<int> _TAPNTimeToOrder;
		
		/// <summary>
		/// DateTime fields map SQL datetime columns, which keep only about 3.33 ms resolution. A
		/// value read back after saving can therefore differ in its milliseconds from the one
		/// assigned.
		/// </summary>
		private System.Nullable<System.DateTime> _TAPNLastDueDate;
		
		private System.Nullable<System.DateTime> _TAPNLastOrderDate;
		
		private string _TAPNMapFile;
		
		/// <summary>
		/// decimal fields map the Money columns. SQL money keeps four decimal places, so 12.34567
		/// is stored as 12.3457 and comes back that way on the next load.
		/// </summary>
		private System.Nullable<decimal> _TAPNCreditLimit;
		
		private System.Nullable<decimal> _TAPNCreditUseBal;
		
		private System.Nullable<decimal> _TAPNCreditUse;
		
		private System.Nullable<decimal> _TAPNCreditBalance;
		
		private System.Nullable<decimal> _TAPNCreditAvaiBal;
		
		/// <summary>
		/// The Int columns map to int, so their values fit in -2147483648 to 2147483647.
		/// </summary>
		private System.Nullable<int> _TAPNTotalOrderBal;
		
		private System.Nullable<float> _TAPNQualityBal;
		
		private System.Nullable<float> _TAPNDeliveryBal;
		
		private System.Nullable<float> _TAPNTotalScoreBal;
		
		private System.Nullable<short> _TAPNBillAdjust;
		
		private string _TAPNNote;
		
		private string _TAPNCreateCode;
		
		private System.Nullable<System.DateTime> _TAPNCreateDate;
		
		private string _TAPNEditCode;
		
		private System.Nullable<System.DateTime> _TAPNEditDate;
		
		private string _TAPNTextSort;
		
		private System.Nullable<short> _TAPNFlag1;
		
		private System.Nullable<short> _TAPNFlag2;
		
		private System.Nullable<System.DateTime> _TAPNFlag3;
		
		private System.Nullable<short> _TAPNConditionType;
		
		private string _TAPNShortName;
		
		private string _TAPNAddressBill2;
		
		private string _TAPNTBraCode;
		
		private string _TAPNTSPvCode;
		
		private string _TAPNTPrvCode;
		
		private System.Nullable<short> _TAPNMode;
		
    #region Extensibility Method Definitions
    /// <summary>
    /// Each column has a Changing hook and a Changed hook. The Changing hook receives the incoming
    /// value while the field still holds the old one. The Changed hook runs after the field is set
    /// and both events have fired. A partial method that no part of the partial class implements
    /// has its calls dropped, so unimplemented hooks cost nothing.
    /// </summary>
    partial void OnTAPNCodeChanging(string value);
    partial void OnTAPNCodeChanged();
    /// <summary>
    /// The pairs follow the order of the properties below, with one pair for each mapped column.
    /// </summary>
    partial void OnTAPNTCmpCodeChanging(string value);
    partial void OnTAPNTCmpCodeChanged();
    partial void OnTAPNTAPTCodeChanging(string value);
    partial void OnTAPNTAPTCodeChanged();
    partial void OnTAPNIntroChanging(string value);
    partial void OnTAPNIntroChanged();
    partial void OnTAPNNameChanging(string value);
    partial void OnTAPNNameChanged();
    partial void OnTAPNName2Changing(string value);
    partial void OnTAPNName2Changed();
    partial void OnTAPNIntroNameChanging(string value);
    partial void OnTAPNIntroNameChanged();
    /// <summary>
    /// Hooks for value-typed columns take the Nullable form, so an implementation must accept null
    /// as a possible incoming value.
    /// </summary>
    partial void OnTAPNTypeChanging(System.Nullable<short> value);
    partial void OnTAPNTypeChanged();
    partial void OnTAPNTBsTCodeChanging(string value);
    partial void OnTAPNTBsTCodeChanged();
    partial void OnTAPNOwnerNameChanging(string value);
    partial void OnTAPNOwnerNameChanged();
    partial void OnTAPNDocCodeChanging(string value);
    partial void OnTAPNDocCodeChanged();
    partial void OnTAPNContactNameChanging(string value);
    partial void OnTAPNContactNameChanged();
    partial void OnTAPNTaxNoChanging(string value);
    partial void OnTAPNTaxNoChanged();
    partial void OnTAPNAccountCodeChanging(string value);
    partial void OnTAPNAccountCodeChanged();
    partial void OnTAPNTAPGCodeChanging(string value);
    partial void OnTAPNTAPGCodeChanged();
    partial void OnTAPNTAPCCodeChanging(string value);
    partial void OnTAPNTAPCCodeChanged();
    partial void OnTAPNAddressBillChanging(string value);
    partial void OnTAPNAddressBillChanged();
    partial void OnTAPNAddressDeliverChanging(string value);
    partial void OnTAPNAddressDeliverChanged();
    partial void OnTAPNAddressChanging(string value);
    partial void OnTAPNAddressChanged();
    partial void OnTAPNSubProvinceChanging(string value);
    partial void OnTAPNSubProvinceChanged();
    partial void OnTAPNCityChanging(string value);
    partial void OnTAPNCityChanged();
    partial void OnTAPNPostalCodeChanging(string value);
    partial void OnTAPNPostalCodeChanged();
    partial void OnTAPNStaCodeChanging(string value);
    partial void OnTAPNStaCodeChanged();
    partial void OnTAPNTCouCodeChanging(string value);
    partial void OnTAPNTCouCodeChanged();
    partial void OnTAPNWebsiteChanging(string value);
    partial void OnTAPNWebsiteChanged();
    partial void OnTAPNEmailChanging(string value);
    partial void OnTAPNEmailChanged();
    partial void OnTAPNPhoneChanging(string value);
    partial void OnTAPNPhoneChanged();
    partial void OnTAPNFaxChanging(string value);
    partial void OnTAPNFaxChanged();
    partial void OnTAPNImage1Changing(string value);
    partial void OnTAPNImage1Changed();
    partial void OnTAPNDiscountPCChanging(System.Nullable<float> value);
    partial void OnTAPNDiscountPCChanged();
    partial void OnTAPNDiscountDayChanging(System.Nullable<short> value);
    partial void OnTAPNDiscountDayChanged();
    partial void OnTAPNCreditDayChanging(System.Nullable<short> value);
    partial void OnTAPNCreditDayChanged();
    partial void OnTAPNLimitTCurCodeChanging(string value);
    partial void OnTAPNLimitTCurCodeChanged();
    partial void OnTAPNSpecialTaxRateChanging(System.Nullable<double> value);
    partial void OnTAPNSpecialTaxRateChanged();
    partial void OnTAPNPaymentNoteChanging(string value);
    partial void OnTAPNPaymentNoteChanged();
    partial void OnTAPNStatementNoteChanging(string value);
    partial void OnTAPNStatementNoteChanged();
    partial void OnTAPNDeliveryNoteChanging(string value);
    partial void OnTAPNDeliveryNoteChanged();
    partial void OnTAPNQualityScoreChanging(System.Nullable<float> value);
    partial void OnTAPNQualityScoreChanged();
    partial void OnTAPNDeliveryScoreChanging(System.Nullable<float> value);
    partial void OnTAPNDeliveryScoreChanged();
    partial void OnTAPNTotalScoreChanging(System.Nullable<float> value);
    partial void OnTAPNTotalScoreChanged();
    partial void OnTAPNTimeToOrderChanging(System.Nullable<int> value);
    partial void OnTAPNTimeToOrderChanged();
    partial void OnTAPNLastDueDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTAPNLastDueDateChanged();
    partial void OnTAPNLastOrderDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTAPNLastOrderDateChanged();
    partial void OnTAPNMapFileChanging(string value);
    partial void OnTAPNMapFileChanged();
    partial void OnTAPNCreditLimitChanging(System.Nullable<decimal> value);
    partial void OnTAPNCreditLimitChanged();
    partial void OnTAPNCreditUseBalChanging(System.Nullable<decimal> value);
    partial void OnTAPNCreditUseBalChanged();
    partial void OnTAPNCreditUseChanging(System.Nullable<decimal> value);
    partial void OnTAPNCreditUseChanged();
    partial void OnTAPNCreditBalanceChanging(System.Nullable<decimal> value);
    partial void OnTAPNCreditBalanceChanged();
    partial void OnTAPNCreditAvaiBalChanging(System.Nullable<decimal> value);
    partial void OnTAPNCreditAvaiBalChanged();
    partial void OnTAPNTotalOrderBalChanging(System.Nullable<int> value);
    partial void OnTAPNTotalOrderBalChanged();
    partial void OnTAPNQualityBalChanging(System.Nullable<float> value);
    partial void OnTAPNQualityBalChanged();
    partial void OnTAPNDeliveryBalChanging(System.Nullable<float> value);
    partial void OnTAPNDeliveryBalChanged();
    partial void OnTAPNTotalScoreBalChanging(System.Nullable<float> value);
    partial void OnTAPNTotalScoreBalChanged();
    partial void OnTAPNBillAdjustChanging(System.Nullable<short> value);
    partial void OnTAPNBillAdjustChanged();
    partial void OnTAPNNoteChanging(string value);
    partial void OnTAPNNoteChanged();
    partial void OnTAPNCreateCodeChanging(string value);
    partial void OnTAPNCreateCodeChanged();
    partial void OnTAPNCreateDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTAPNCreateDateChanged();
    partial void OnTAPNEditCodeChanging(string value);
    partial void OnTAPNEditCodeChanged();
    partial void OnTAPNEditDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTAPNEditDateChanged();
    partial void OnTAPNTextSortChanging(string value);
    partial void OnTAPNTextSortChanged();
    partial void OnTAPNFlag1Changing(System.Nullable<short> value);
    partial void OnTAPNFlag1Changed();
    partial void OnTAPNFlag2Changing(System.Nullable<short> value);
    partial void OnTAPNFlag2Changed();
    partial void OnTAPNFlag3Changing(System.Nullable<System.DateTime> value);
    partial void OnTAPNFlag3Changed();
    partial void OnTAPNConditionTypeChanging(System.Nullable<short> value);
    partial void OnTAPNConditionTypeChanged();
    partial void OnTAPNShortNameChanging(string value);
    partial void OnTAPNShortNameChanged();
    partial void OnTAPNAddressBill2Changing(string value);
    partial void OnTAPNAddressBill2Changed();
    partial void OnTAPNTBraCodeChanging(string value);
    partial void OnTAPNTBraCodeChanged();
    partial void OnTAPNTSPvCodeChanging(string value);
    partial void OnTAPNTSPvCodeChanged();
    partial void OnTAPNTPrvCodeChanging(string value);
    partial void OnTAPNTPrvCodeChanged();
    partial void OnTAPNModeChanging(System.Nullable<short> value);
    partial void OnTAPNModeChanged();
    #endregion

		/// <summary>
		/// Raised before a field is overwritten. A DataContext tracking this entity subscribes here
		/// so it can record the original values before they are lost. The field is null when
		/// nothing is subscribed.
		/// </summary>
		public event PropertyChangingEventHandler PropertyChanging;
		
		/// <summary>
		/// Raised after a field has taken its new value, carrying the property name so listeners
		/// can refresh just that member. The field is null with no subscribers.
		/// </summary>
		public event PropertyChangedEventHandler PropertyChanged;

		/// <summary>
		/// LINQ to SQL uses this key for identity tracking, so within one DataContext two queries
		/// returning the same key yield the same object. It rejects a change to the key of an
		/// entity it already tracks once changes are submitted. With NOT NULL and CanBeNull=false,
		/// a null assigned here passes the setter but cannot be written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TAPNCode
		{
			// Returns the stored field with no loading or conversion, so on a new object it is
			// null until assigned or loaded.
			get
			{
				return this._TAPNCode;
			}
			set
			{
				// String comparison here is ordinal and case-sensitive. Assigning identical text
				// does nothing at all. Changing A1 to a1, or null to an empty string, counts as a
				// change and runs the full sequence below.
				if ((this._TAPNCode != value))
				{
					// The hook runs first and sees the incoming value while the field still holds
					// the old one. If it throws, nothing below runs, and the field and both events
					// stay untouched.
					this.OnTAPNCodeChanging(value);
					// This must precede the assignment. A change tracker that copies original
					// values on this event would otherwise copy the new value and find nothing to
					// submit.
					this.SendPropertyChanging();
					// Storing the value between the two events means listeners see the old value
					// during PropertyChanging and the new one during PropertyChanged.
					this._TAPNCode = value;
					// The literal must match the property name exactly, because listeners such as
					// bindings match on this string. If a handler throws here, the field already
					// holds the new value but OnTAPNCodeChanged does not run.
					this.SendPropertyChanged("TAPNCode");
					// Runs last, after listeners have been told, so an implementation can read the
					// settled value of this and the other properties.
					this.OnTAPNCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// A nullable NVarChar(30) column: null or any string up to 30 characters can be stored.
		/// The setter checks neither length nor content.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTCmpCode", DbType="NVarChar(30)")]
		public string TAPNTCmpCode
		{
			get
			{
				return this._TAPNTCmpCode;
			}
			set
			{
				if ((this._TAPNTCmpCode != value))
				{
					this.OnTAPNTCmpCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTCmpCode = value;
					this.SendPropertyChanged("TAPNTCmpCode");
					this.OnTAPNTCmpCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// A NOT NULL column, so a new entity needs a non-null value here before insert. The setter
		/// itself lets null through.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTAPTCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TAPNTAPTCode
		{
			get
			{
				return this._TAPNTAPTCode;
			}
			set
			{
				if ((this._TAPNTAPTCode != value))
				{
					this.OnTAPNTAPTCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTAPTCode = value;
					this.SendPropertyChanged("TAPNTAPTCode");
					this.OnTAPNTAPTCodeChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNIntro", DbType="NVarChar(50)")]
		public string TAPNIntro
		{
			get
			{
				return this._TAPNIntro;
			}
			set
			{
				if ((this._TAPNIntro != value))
				{
					this.OnTAPNIntroChanging(value);
					this.SendPropertyChanging();
					this._TAPNIntro = value;
					this.SendPropertyChanged("TAPNIntro");
					this.OnTAPNIntroChanged();
				}
			}
		}
		
		/// <summary>
		/// Allows up to 200 characters, the widest size among the name columns that follow except
		/// the 255-character address and note columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNName", DbType="NVarChar(200)")]
		public string TAPNName
		{
			get
			{
				return this._TAPNName;
			}
			set
			{
				if ((this._TAPNName != value))
				{
					this.OnTAPNNameChanging(value);
					this.SendPropertyChanging();
					this._TAPNName = value;
					this.SendPropertyChanged("TAPNName");
					this.OnTAPNNameChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNName2", DbType="NVarChar(200)")]
		public string TAPNName2
		{
			get
			{
				return this._TAPNName2;
			}
			set
			{
				if ((this._TAPNName2 != value))
				{
					this.OnTAPNName2Changing(value);
					this.SendPropertyChanging();
					this._TAPNName2 = value;
					this.SendPropertyChanged("TAPNName2");
					this.OnTAPNName2Changed();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNIntroName", DbType="NVarChar(200)")]
		public string TAPNIntroName
		{
			get
			{
				return this._TAPNIntroName;
			}
			set
			{
				if ((this._TAPNIntroName != value))
				{
					this.OnTAPNIntroNameChanging(value);
					this.SendPropertyChanging();
					this._TAPNIntroName = value;
					this.SendPropertyChanged("TAPNIntroName");
					this.OnTAPNIntroNameChanged();
				}
			}
		}
		
		/// <summary>
		/// SmallInt maps to a nullable short. This class gives its numbers no meaning; it stores
		/// whatever is assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNType", DbType="SmallInt")]
		public System.Nullable<short> TAPNType
		{
			get
			{
				return this._TAPNType;
			}
			set
			{
				// Comparison on nullable values is lifted. Null against null counts as equal and
				// skips the update. Null against 5, or 5 against null, is unequal and runs it. 5
				// against 5 does nothing.
				if ((this._TAPNType != value))
				{
					this.OnTAPNTypeChanging(value);
					this.SendPropertyChanging();
					this._TAPNType = value;
					this.SendPropertyChanged("TAPNType");
					this.OnTAPNTypeChanged();
				}
			}
		}
		
		/// <summary>
		/// Another NOT NULL code column, like TAPNTAPTCode and TAPNTCouCode. A null passes this
		/// setter and is refused only when the row is written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTBsTCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TAPNTBsTCode
		{
			get
			{
				return this._TAPNTBsTCode;
			}
			set
			{
				if ((this._TAPNTBsTCode != value))
				{
					this.OnTAPNTBsTCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTBsTCode = value;
					this.SendPropertyChanged("TAPNTBsTCode");
					this.OnTAPNTBsTCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Holds up to 160 characters. A longer string is kept in the field as-is, and the limit
		/// applies only when the row reaches the database.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNOwnerName", DbType="NVarChar(160)")]
		public string TAPNOwnerName
		{
			get
			{
				return this._TAPNOwnerName;
			}
			set
			{
				if ((this._TAPNOwnerName != value))
				{
					this.OnTAPNOwnerNameChanging(value);
					this.SendPropertyChanging();
					this._TAPNOwnerName = value;
					this.SendPropertyChanged("TAPNOwnerName");
					this.OnTAPNOwnerNameChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDocCode", DbType="NVarChar(30)")]
		public string TAPNDocCode
		{
			get
			{
				return this._TAPNDocCode;
			}
			set
			{
				if ((this._TAPNDocCode != value))
				{
					this.OnTAPNDocCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNDocCode = value;
					this.SendPropertyChanged("TAPNDocCode");
					this.OnTAPNDocCodeChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNContactName", DbType="NVarChar(160)")]
		public string TAPNContactName
		{
			get
			{
				return this._TAPNContactName;
			}
			set
			{
				if ((this._TAPNContactName != value))
				{
					this.OnTAPNContactNameChanging(value);
					this.SendPropertyChanging();
					this._TAPNContactName = value;
					this.SendPropertyChanged("TAPNContactName");
					this.OnTAPNContactNameChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTaxNo", DbType="NVarChar(30)")]
		public string TAPNTaxNo
		{
			get
			{
				return this._TAPNTaxNo;
			}
			set
			{
				if ((this._TAPNTaxNo != value))
				{
					this.OnTAPNTaxNoChanging(value);
					this.SendPropertyChanging();
					this._TAPNTaxNo = value;
					this.SendPropertyChanged("TAPNTaxNo");
					this.OnTAPNTaxNoChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNAccountCode", DbType="NVarChar(30)")]
		public string TAPNAccountCode
		{
			get
			{
				return this._TAPNAccountCode;
			}
			set
			{
				if ((this._TAPNAccountCode != value))
				{
					this.OnTAPNAccountCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNAccountCode = value;
					this.SendPropertyChanged("TAPNAccountCode");
					this.OnTAPNAccountCodeChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTAPGCode", DbType="NVarChar(30)")]
		public string TAPNTAPGCode
		{
			get
			{
				return this._TAPNTAPGCode;
			}
			set
			{
				if ((this._TAPNTAPGCode != value))
				{
					this.OnTAPNTAPGCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTAPGCode = value;
					this.SendPropertyChanged("TAPNTAPGCode");
					this.OnTAPNTAPGCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Allows 50 characters, unlike the neighbouring 30-character code columns. The setter does
		/// not trim values longer than the column width.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTAPCCode", DbType="NVarChar(50)")]
		public string TAPNTAPCCode
		{
			get
			{
				return this._TAPNTAPCCode;
			}
			set
			{
				if ((this._TAPNTAPCCode != value))
				{
					this.OnTAPNTAPCCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTAPCCode = value;
					this.SendPropertyChanged("TAPNTAPCCode");
					this.OnTAPNTAPCCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// An NVarChar(255) column. The three address columns are independent, and no setter copies
		/// one into another.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNAddressBill", DbType="NVarChar(255)")]
		public string TAPNAddressBill
		{
			get
			{
				return this._TAPNAddressBill;
			}
			set
			{
				if ((this._TAPNAddressBill != value))
				{
					this.OnTAPNAddressBillChanging(value);
					this.SendPropertyChanging();
					this._TAPNAddressBill = value;
					this.SendPropertyChanged("TAPNAddressBill");
					this.OnTAPNAddressBillChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNAddressDeliver", DbType="NVarChar(255)")]
		public string TAPNAddressDeliver
		{
			get
			{
				return this._TAPNAddressDeliver;
			}
			set
			{
				if ((this._TAPNAddressDeliver != value))
				{
					this.OnTAPNAddressDeliverChanging(value);
					this.SendPropertyChanging();
					this._TAPNAddressDeliver = value;
					this.SendPropertyChanged("TAPNAddressDeliver");
					this.OnTAPNAddressDeliverChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNAddress", DbType="NVarChar(200)")]
		public string TAPNAddress
		{
			get
			{
				return this._TAPNAddress;
			}
			set
			{
				if ((this._TAPNAddress != value))
				{
					this.OnTAPNAddressChanging(value);
					this.SendPropertyChanging();
					this._TAPNAddress = value;
					this.SendPropertyChanged("TAPNAddress");
					this.OnTAPNAddressChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNSubProvince", DbType="NVarChar(50)")]
		public string TAPNSubProvince
		{
			get
			{
				return this._TAPNSubProvince;
			}
			set
			{
				if ((this._TAPNSubProvince != value))
				{
					this.OnTAPNSubProvinceChanging(value);
					this.SendPropertyChanging();
					this._TAPNSubProvince = value;
					this.SendPropertyChanged("TAPNSubProvince");
					this.OnTAPNSubProvinceChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCity", DbType="NVarChar(50)")]
		public string TAPNCity
		{
			get
			{
				return this._TAPNCity;
			}
			set
			{
				if ((this._TAPNCity != value))
				{
					this.OnTAPNCityChanging(value);
					this.SendPropertyChanging();
					this._TAPNCity = value;
					this.SendPropertyChanged("TAPNCity");
					this.OnTAPNCityChanged();
				}
			}
		}
		
		/// <summary>
		/// Limited to five characters. A longer string is stored in the field unchanged and meets
		/// the limit only when the row reaches the database.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNPostalCode", DbType="NVarChar(5)")]
		public string TAPNPostalCode
		{
			get
			{
				return this._TAPNPostalCode;
			}
			set
			{
				if ((this._TAPNPostalCode != value))
				{
					this.OnTAPNPostalCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNPostalCode = value;
					this.SendPropertyChanged("TAPNPostalCode");
					this.OnTAPNPostalCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// A three-character column that is nullable. The other three-character column,
		/// TAPNTCouCode, is NOT NULL.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNStaCode", DbType="NVarChar(3)")]
		public string TAPNStaCode
		{
			get
			{
				return this._TAPNStaCode;
			}
			set
			{
				if ((this._TAPNStaCode != value))
				{
					this.OnTAPNStaCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNStaCode = value;
					this.SendPropertyChanged("TAPNStaCode");
					this.OnTAPNStaCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Both NOT NULL and only three characters wide, so a new row needs a short non-null value
		/// here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTCouCode", DbType="NVarChar(3) NOT NULL", CanBeNull=false)]
		public string TAPNTCouCode
		{
			get
			{
				return this._TAPNTCouCode;
			}
			set
			{
				if ((this._TAPNTCouCode != value))
				{
					this.OnTAPNTCouCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTCouCode = value;
					this.SendPropertyChanged("TAPNTCouCode");
					this.OnTAPNTCouCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Allows up to 100 characters, as does TAPNPhone. The setter applies no format check.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNWebsite", DbType="NVarChar(100)")]
		public string TAPNWebsite
		{
			get
			{
				return this._TAPNWebsite;
			}
			set
			{
				if ((this._TAPNWebsite != value))
				{
					this.OnTAPNWebsiteChanging(value);
					this.SendPropertyChanging();
					this._TAPNWebsite = value;
					this.SendPropertyChanged("TAPNWebsite");
					this.OnTAPNWebsiteChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNEmail", DbType="NVarChar(50)")]
		public string TAPNEmail
		{
			get
			{
				return this._TAPNEmail;
			}
			set
			{
				if ((this._TAPNEmail != value))
				{
					this.OnTAPNEmailChanging(value);
					this.SendPropertyChanging();
					this._TAPNEmail = value;
					this.SendPropertyChanged("TAPNEmail");
					this.OnTAPNEmailChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNPhone", DbType="NVarChar(100)")]
		public string TAPNPhone
		{
			get
			{
				return this._TAPNPhone;
			}
			set
			{
				if ((this._TAPNPhone != value))
				{
					this.OnTAPNPhoneChanging(value);
					this.SendPropertyChanging();
					this._TAPNPhone = value;
					this.SendPropertyChanged("TAPNPhone");
					this.OnTAPNPhoneChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNFax", DbType="NVarChar(50)")]
		public string TAPNFax
		{
			get
			{
				return this._TAPNFax;
			}
			set
			{
				if ((this._TAPNFax != value))
				{
					this.OnTAPNFaxChanging(value);
					this.SendPropertyChanging();
					this._TAPNFax = value;
					this.SendPropertyChanged("TAPNFax");
					this.OnTAPNFaxChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNImage1", DbType="NVarChar(50)")]
		public string TAPNImage1
		{
			get
			{
				return this._TAPNImage1;
			}
			set
			{
				if ((this._TAPNImage1 != value))
				{
					this.OnTAPNImage1Changing(value);
					this.SendPropertyChanging();
					this._TAPNImage1 = value;
					this.SendPropertyChanged("TAPNImage1");
					this.OnTAPNImage1Changed();
				}
			}
		}
		
		/// <summary>
		/// Real maps to float. A value like 7.5 round-trips exactly, but 0.1 is held as the nearest
		/// single-precision number, about 0.100000001.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDiscountPC", DbType="Real")]
		public System.Nullable<float> TAPNDiscountPC
		{
			get
			{
				return this._TAPNDiscountPC;
			}
			set
			{
				// Float comparison rules apply to this check. 0.0f and -0.0f compare equal, so
				// switching between them changes nothing. NaN never equals itself, so assigning
				// NaN when the field already holds NaN still runs the hooks and raises both
				// events.
				if ((this._TAPNDiscountPC != value))
				{
					this.OnTAPNDiscountPCChanging(value);
					this.SendPropertyChanging();
					this._TAPNDiscountPC = value;
					this.SendPropertyChanged("TAPNDiscountPC");
					this.OnTAPNDiscountPCChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDiscountDay", DbType="SmallInt")]
		public System.Nullable<short> TAPNDiscountDay
		{
			get
			{
				return this._TAPNDiscountDay;
			}
			set
			{
				if ((this._TAPNDiscountDay != value))
				{
					this.OnTAPNDiscountDayChanging(value);
					this.SendPropertyChanging();
					this._TAPNDiscountDay = value;
					this.SendPropertyChanged("TAPNDiscountDay");
					this.OnTAPNDiscountDayChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditDay", DbType="SmallInt")]
		public System.Nullable<short> TAPNCreditDay
		{
			get
			{
				return this._TAPNCreditDay;
			}
			set
			{
				if ((this._TAPNCreditDay != value))
				{
					this.OnTAPNCreditDayChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditDay = value;
					this.SendPropertyChanged("TAPNCreditDay");
					this.OnTAPNCreditDayChanged();
				}
			}
		}
		
		/// <summary>
		/// Only 15 characters wide, narrower than the other code columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNLimitTCurCode", DbType="NVarChar(15)")]
		public string TAPNLimitTCurCode
		{
			get
			{
				return this._TAPNLimitTCurCode;
			}
			set
			{
				if ((this._TAPNLimitTCurCode != value))
				{
					this.OnTAPNLimitTCurCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNLimitTCurCode = value;
					this.SendPropertyChanged("TAPNLimitTCurCode");
					this.OnTAPNLimitTCurCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// SQL Float is double precision, so this maps to double rather than the float used by the
		/// Real columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNSpecialTaxRate", DbType="Float")]
		public System.Nullable<double> TAPNSpecialTaxRate
		{
			get
			{
				return this._TAPNSpecialTaxRate;
			}
			set
			{
				// As with the float columns, NaN compares unequal to itself here, so a repeated
				// NaN assignment runs the whole change sequence each time.
				if ((this._TAPNSpecialTaxRate != value))
				{
					this.OnTAPNSpecialTaxRateChanging(value);
					this.SendPropertyChanging();
					this._TAPNSpecialTaxRate = value;
					this.SendPropertyChanged("TAPNSpecialTaxRate");
					this.OnTAPNSpecialTaxRateChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNPaymentNote", DbType="NVarChar(255)")]
		public string TAPNPaymentNote
		{
			get
			{
				return this._TAPNPaymentNote;
			}
			set
			{
				if ((this._TAPNPaymentNote != value))
				{
					this.OnTAPNPaymentNoteChanging(value);
					this.SendPropertyChanging();
					this._TAPNPaymentNote = value;
					this.SendPropertyChanged("TAPNPaymentNote");
					this.OnTAPNPaymentNoteChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNStatementNote", DbType="NVarChar(255)")]
		public string TAPNStatementNote
		{
			get
			{
				return this._TAPNStatementNote;
			}
			set
			{
				if ((this._TAPNStatementNote != value))
				{
					this.OnTAPNStatementNoteChanging(value);
					this.SendPropertyChanging();
					this._TAPNStatementNote = value;
					this.SendPropertyChanged("TAPNStatementNote");
					this.OnTAPNStatementNoteChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDeliveryNote", DbType="NVarChar(255)")]
		public string TAPNDeliveryNote
		{
			get
			{
				return this._TAPNDeliveryNote;
			}
			set
			{
				if ((this._TAPNDeliveryNote != value))
				{
					this.OnTAPNDeliveryNoteChanging(value);
					this.SendPropertyChanging();
					this._TAPNDeliveryNote = value;
					this.SendPropertyChanged("TAPNDeliveryNote");
					this.OnTAPNDeliveryNoteChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNQualityScore", DbType="Real")]
		public System.Nullable<float> TAPNQualityScore
		{
			get
			{
				return this._TAPNQualityScore;
			}
			set
			{
				if ((this._TAPNQualityScore != value))
				{
					this.OnTAPNQualityScoreChanging(value);
					this.SendPropertyChanging();
					this._TAPNQualityScore = value;
					this.SendPropertyChanged("TAPNQualityScore");
					this.OnTAPNQualityScoreChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDeliveryScore", DbType="Real")]
		public System.Nullable<float> TAPNDeliveryScore
		{
			get
			{
				return this._TAPNDeliveryScore;
			}
			set
			{
				if ((this._TAPNDeliveryScore != value))
				{
					this.OnTAPNDeliveryScoreChanging(value);
					this.SendPropertyChanging();
					this._TAPNDeliveryScore = value;
					this.SendPropertyChanged("TAPNDeliveryScore");
					this.OnTAPNDeliveryScoreChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTotalScore", DbType="Real")]
		public System.Nullable<float> TAPNTotalScore
		{
			get
			{
				return this._TAPNTotalScore;
			}
			set
			{
				if ((this._TAPNTotalScore != value))
				{
					this.OnTAPNTotalScoreChanging(value);
					this.SendPropertyChanging();
					this._TAPNTotalScore = value;
					this.SendPropertyChanged("TAPNTotalScore");
					this.OnTAPNTotalScoreChanged();
				}
			}
		}
		
		/// <summary>
		/// Int maps to a nullable int. The comparison below keeps null distinct from zero, so
		/// changing 0 to null counts as a change.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTimeToOrder", DbType="Int")]
		public System.Nullable<int> TAPNTimeToOrder
		{
			get
			{
				return this._TAPNTimeToOrder;
			}
			set
			{
				if ((this._TAPNTimeToOrder != value))
				{
					this.OnTAPNTimeToOrderChanging(value);
					this.SendPropertyChanging();
					this._TAPNTimeToOrder = value;
					this.SendPropertyChanged("TAPNTimeToOrder");
					this.OnTAPNTimeToOrderChanged();
				}
			}
		}
		
		/// <summary>
		/// SQL datetime maps to a nullable DateTime. default(DateTime) lies outside the SQL
		/// datetime range, so assigning it instead of null makes the write fail.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNLastDueDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TAPNLastDueDate
		{
			get
			{
				return this._TAPNLastDueDate;
			}
			set
			{
				// DateTime equality compares ticks only and ignores Kind. Replacing a Local value
				// with a Utc value of the same ticks is treated as no change, and the stored Kind
				// stays as it was.
				if ((this._TAPNLastDueDate != value))
				{
					this.OnTAPNLastDueDateChanging(value);
					this.SendPropertyChanging();
					this._TAPNLastDueDate = value;
					this.SendPropertyChanged("TAPNLastDueDate");
					this.OnTAPNLastDueDateChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNLastOrderDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TAPNLastOrderDate
		{
			get
			{
				return this._TAPNLastOrderDate;
			}
			set
			{
				if ((this._TAPNLastOrderDate != value))
				{
					this.OnTAPNLastOrderDateChanging(value);
					this.SendPropertyChanging();
					this._TAPNLastOrderDate = value;
					this.SendPropertyChanged("TAPNLastOrderDate");
					this.OnTAPNLastOrderDateChanged();
				}
			}
		}
		
		/// <summary>
		/// Holds up to 50 characters. This class only stores the text and does not open or check
		/// anything it names.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNMapFile", DbType="NVarChar(50)")]
		public string TAPNMapFile
		{
			get
			{
				return this._TAPNMapFile;
			}
			set
			{
				if ((this._TAPNMapFile != value))
				{
					this.OnTAPNMapFileChanging(value);
					this.SendPropertyChanging();
					this._TAPNMapFile = value;
					this.SendPropertyChanged("TAPNMapFile");
					this.OnTAPNMapFileChanged();
				}
			}
		}
		
		/// <summary>
		/// Money maps to a nullable decimal. The credit amounts in this class are separate columns,
		/// and no setter computes or updates another.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditLimit", DbType="Money")]
		public System.Nullable<decimal> TAPNCreditLimit
		{
			get
			{
				return this._TAPNCreditLimit;
			}
			set
			{
				// decimal equality compares numeric value, not scale. With 100.0 stored, assigning
				// 100.00 counts as equal, so the field keeps 100.0 and no events fire.
				if ((this._TAPNCreditLimit != value))
				{
					this.OnTAPNCreditLimitChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditLimit = value;
					this.SendPropertyChanged("TAPNCreditLimit");
					this.OnTAPNCreditLimitChanged();
				}
			}
		}
		
		/// <summary>
		/// A Money column stored exactly as assigned. Rounding to four places happens only when SQL
		/// money receives it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditUseBal", DbType="Money")]
		public System.Nullable<decimal> TAPNCreditUseBal
		{
			get
			{
				return this._TAPNCreditUseBal;
			}
			set
			{
				if ((this._TAPNCreditUseBal != value))
				{
					this.OnTAPNCreditUseBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditUseBal = value;
					this.SendPropertyChanged("TAPNCreditUseBal");
					this.OnTAPNCreditUseBalChanged();
				}
			}
		}
		
		/// <summary>
		/// Set only through its own setter. A change here leaves TAPNCreditUseBal and
		/// TAPNCreditBalance as they were.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditUse", DbType="Money")]
		public System.Nullable<decimal> TAPNCreditUse
		{
			get
			{
				return this._TAPNCreditUse;
			}
			set
			{
				if ((this._TAPNCreditUse != value))
				{
					this.OnTAPNCreditUseChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditUse = value;
					this.SendPropertyChanged("TAPNCreditUse");
					this.OnTAPNCreditUseChanged();
				}
			}
		}
		
		/// <summary>
		/// A plain Money column. Nothing in this class derives it from the credit limit or the used
		/// amounts.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditBalance", DbType="Money")]
		public System.Nullable<decimal> TAPNCreditBalance
		{
			get
			{
				return this._TAPNCreditBalance;
			}
			set
			{
				if ((this._TAPNCreditBalance != value))
				{
					this.OnTAPNCreditBalanceChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditBalance = value;
					this.SendPropertyChanged("TAPNCreditBalance");
					this.OnTAPNCreditBalanceChanged();
				}
			}
		}
		
		/// <summary>
		/// Another independent Money column. To keep it in step with the other credit values, a
		/// caller must assign it explicitly.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreditAvaiBal", DbType="Money")]
		public System.Nullable<decimal> TAPNCreditAvaiBal
		{
			get
			{
				return this._TAPNCreditAvaiBal;
			}
			set
			{
				if ((this._TAPNCreditAvaiBal != value))
				{
					this.OnTAPNCreditAvaiBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreditAvaiBal = value;
					this.SendPropertyChanged("TAPNCreditAvaiBal");
					this.OnTAPNCreditAvaiBalChanged();
				}
			}
		}
		
		/// <summary>
		/// An Int column stored as assigned. It is not counted from any other property here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTotalOrderBal", DbType="Int")]
		public System.Nullable<int> TAPNTotalOrderBal
		{
			get
			{
				return this._TAPNTotalOrderBal;
			}
			set
			{
				if ((this._TAPNTotalOrderBal != value))
				{
					this.OnTAPNTotalOrderBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNTotalOrderBal = value;
					this.SendPropertyChanged("TAPNTotalOrderBal");
					this.OnTAPNTotalOrderBalChanged();
				}
			}
		}
		
		/// <summary>
		/// A Real column following the float rules for precision, NaN and signed zero.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNQualityBal", DbType="Real")]
		public System.Nullable<float> TAPNQualityBal
		{
			get
			{
				return this._TAPNQualityBal;
			}
			set
			{
				if ((this._TAPNQualityBal != value))
				{
					this.OnTAPNQualityBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNQualityBal = value;
					this.SendPropertyChanged("TAPNQualityBal");
					this.OnTAPNQualityBalChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNDeliveryBal", DbType="Real")]
		public System.Nullable<float> TAPNDeliveryBal
		{
			get
			{
				return this._TAPNDeliveryBal;
			}
			set
			{
				if ((this._TAPNDeliveryBal != value))
				{
					this.OnTAPNDeliveryBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNDeliveryBal = value;
					this.SendPropertyChanged("TAPNDeliveryBal");
					this.OnTAPNDeliveryBalChanged();
				}
			}
		}
		
		/// <summary>
		/// Like TAPNTotalScore, a plain Real column. No property here sums or averages the score
		/// columns; each holds exactly what was assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTotalScoreBal", DbType="Real")]
		public System.Nullable<float> TAPNTotalScoreBal
		{
			get
			{
				return this._TAPNTotalScoreBal;
			}
			set
			{
				if ((this._TAPNTotalScoreBal != value))
				{
					this.OnTAPNTotalScoreBalChanging(value);
					this.SendPropertyChanging();
					this._TAPNTotalScoreBal = value;
					this.SendPropertyChanged("TAPNTotalScoreBal");
					this.OnTAPNTotalScoreBalChanged();
				}
			}
		}
		
		/// <summary>
		/// A SmallInt column held as a nullable short and stored as assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNBillAdjust", DbType="SmallInt")]
		public System.Nullable<short> TAPNBillAdjust
		{
			get
			{
				return this._TAPNBillAdjust;
			}
			set
			{
				if ((this._TAPNBillAdjust != value))
				{
					this.OnTAPNBillAdjustChanging(value);
					this.SendPropertyChanging();
					this._TAPNBillAdjust = value;
					this.SendPropertyChanged("TAPNBillAdjust");
					this.OnTAPNBillAdjustChanged();
				}
			}
		}
		
		/// <summary>
		/// Holds up to 255 characters, matching the payment, statement and delivery note columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNNote", DbType="NVarChar(255)")]
		public string TAPNNote
		{
			get
			{
				return this._TAPNNote;
			}
			set
			{
				if ((this._TAPNNote != value))
				{
					this.OnTAPNNoteChanging(value);
					this.SendPropertyChanging();
					this._TAPNNote = value;
					this.SendPropertyChanged("TAPNNote");
					this.OnTAPNNoteChanged();
				}
			}
		}
		
		/// <summary>
		/// The create and edit columns are plain values. These setters store whatever is assigned
		/// and stamp neither a code nor a time themselves.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreateCode", DbType="NVarChar(30)")]
		public string TAPNCreateCode
		{
			get
			{
				return this._TAPNCreateCode;
			}
			set
			{
				if ((this._TAPNCreateCode != value))
				{
					this.OnTAPNCreateCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreateCode = value;
					this.SendPropertyChanged("TAPNCreateCode");
					this.OnTAPNCreateCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// A DateTime column with the same range and precision limits as the other datetime fields.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNCreateDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TAPNCreateDate
		{
			get
			{
				return this._TAPNCreateDate;
			}
			set
			{
				if ((this._TAPNCreateDate != value))
				{
					this.OnTAPNCreateDateChanging(value);
					this.SendPropertyChanging();
					this._TAPNCreateDate = value;
					this.SendPropertyChanged("TAPNCreateDate");
					this.OnTAPNCreateDateChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNEditCode", DbType="NVarChar(30)")]
		public string TAPNEditCode
		{
			get
			{
				return this._TAPNEditCode;
			}
			set
			{
				if ((this._TAPNEditCode != value))
				{
					this.OnTAPNEditCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNEditCode = value;
					this.SendPropertyChanged("TAPNEditCode");
					this.OnTAPNEditCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Follows the DateTime comparison rule: a value that differs only in Kind is not stored.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNEditDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TAPNEditDate
		{
			get
			{
				return this._TAPNEditDate;
			}
			set
			{
				if ((this._TAPNEditDate != value))
				{
					this.OnTAPNEditDateChanging(value);
					this.SendPropertyChanging();
					this._TAPNEditDate = value;
					this.SendPropertyChanged("TAPNEditDate");
					this.OnTAPNEditDateChanged();
				}
			}
		}
		
		/// <summary>
		/// An NVarChar(30) column. Nothing in this class derives it from the name columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTextSort", DbType="NVarChar(30)")]
		public string TAPNTextSort
		{
			get
			{
				return this._TAPNTextSort;
			}
			set
			{
				if ((this._TAPNTextSort != value))
				{
					this.OnTAPNTextSortChanging(value);
					this.SendPropertyChanging();
					this._TAPNTextSort = value;
					this.SendPropertyChanged("TAPNTextSort");
					this.OnTAPNTextSortChanged();
				}
			}
		}
		
		/// <summary>
		/// A SmallInt column. The setter does not restrict it to particular values.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNFlag1", DbType="SmallInt")]
		public System.Nullable<short> TAPNFlag1
		{
			get
			{
				return this._TAPNFlag1;
			}
			set
			{
				if ((this._TAPNFlag1 != value))
				{
					this.OnTAPNFlag1Changing(value);
					this.SendPropertyChanging();
					this._TAPNFlag1 = value;
					this.SendPropertyChanged("TAPNFlag1");
					this.OnTAPNFlag1Changed();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNFlag2", DbType="SmallInt")]
		public System.Nullable<short> TAPNFlag2
		{
			get
			{
				return this._TAPNFlag2;
			}
			set
			{
				if ((this._TAPNFlag2 != value))
				{
					this.OnTAPNFlag2Changing(value);
					this.SendPropertyChanging();
					this._TAPNFlag2 = value;
					this.SendPropertyChanged("TAPNFlag2");
					this.OnTAPNFlag2Changed();
				}
			}
		}
		
		/// <summary>
		/// Maps a DateTime column, unlike the two SmallInt columns just before it, so DateTime
		/// comparison and range rules apply.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TAPNFlag3
		{
			get
			{
				return this._TAPNFlag3;
			}
			set
			{
				if ((this._TAPNFlag3 != value))
				{
					this.OnTAPNFlag3Changing(value);
					this.SendPropertyChanging();
					this._TAPNFlag3 = value;
					this.SendPropertyChanged("TAPNFlag3");
					this.OnTAPNFlag3Changed();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNConditionType", DbType="SmallInt")]
		public System.Nullable<short> TAPNConditionType
		{
			get
			{
				return this._TAPNConditionType;
			}
			set
			{
				if ((this._TAPNConditionType != value))
				{
					this.OnTAPNConditionTypeChanging(value);
					this.SendPropertyChanging();
					this._TAPNConditionType = value;
					this.SendPropertyChanged("TAPNConditionType");
					this.OnTAPNConditionTypeChanged();
				}
			}
		}
		
		/// <summary>
		/// Holds up to 30 characters, far fewer than the 200 allowed for TAPNName.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNShortName", DbType="NVarChar(30)")]
		public string TAPNShortName
		{
			get
			{
				return this._TAPNShortName;
			}
			set
			{
				if ((this._TAPNShortName != value))
				{
					this.OnTAPNShortNameChanging(value);
					this.SendPropertyChanging();
					this._TAPNShortName = value;
					this.SendPropertyChanged("TAPNShortName");
					this.OnTAPNShortNameChanged();
				}
			}
		}
		
		/// <summary>
		/// An NVarChar(255) column matching TAPNAddressBill in width. The two are independent
		/// columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNAddressBill2", DbType="NVarChar(255)")]
		public string TAPNAddressBill2
		{
			get
			{
				return this._TAPNAddressBill2;
			}
			set
			{
				if ((this._TAPNAddressBill2 != value))
				{
					this.OnTAPNAddressBill2Changing(value);
					this.SendPropertyChanging();
					this._TAPNAddressBill2 = value;
					this.SendPropertyChanged("TAPNAddressBill2");
					this.OnTAPNAddressBill2Changed();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTBraCode", DbType="NVarChar(30)")]
		public string TAPNTBraCode
		{
			get
			{
				return this._TAPNTBraCode;
			}
			set
			{
				if ((this._TAPNTBraCode != value))
				{
					this.OnTAPNTBraCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTBraCode = value;
					this.SendPropertyChanged("TAPNTBraCode");
					this.OnTAPNTBraCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Four characters wide, unlike the three-character TAPNTPrvCode below.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTSPvCode", DbType="NVarChar(4)")]
		public string TAPNTSPvCode
		{
			get
			{
				return this._TAPNTSPvCode;
			}
			set
			{
				if ((this._TAPNTSPvCode != value))
				{
					this.OnTAPNTSPvCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTSPvCode = value;
					this.SendPropertyChanged("TAPNTSPvCode");
					this.OnTAPNTSPvCodeChanged();
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNTPrvCode", DbType="NVarChar(3)")]
		public string TAPNTPrvCode
		{
			get
			{
				return this._TAPNTPrvCode;
			}
			set
			{
				if ((this._TAPNTPrvCode != value))
				{
					this.OnTAPNTPrvCodeChanging(value);
					this.SendPropertyChanging();
					this._TAPNTPrvCode = value;
					this.SendPropertyChanged("TAPNTPrvCode");
					this.OnTAPNTPrvCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// The last mapped column, a nullable SmallInt with the same comparison rules as the
		/// others.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TAPNMode", DbType="SmallInt")]
		public System.Nullable<short> TAPNMode
		{
			get
			{
				return this._TAPNMode;
			}
			set
			{
				if ((this._TAPNMode != value))
				{
					this.OnTAPNModeChanging(value);
					this.SendPropertyChanging();
					this._TAPNMode = value;
					this.SendPropertyChanged("TAPNMode");
					this.OnTAPNModeChanged();
				}
			}
		}
		
		/// <summary>
		/// Every setter calls this after its Changing hook and before writing the field. It is
		/// protected and virtual, so a subclass can override it. An override that skips the raise
		/// would hide the old value from a change tracker.
		/// </summary>
		protected virtual void SendPropertyChanging()
		{
			// The event field is null when no handler is attached, as for a new object not yet
			// attached to a DataContext. The check avoids a NullReferenceException in that case.
			if ((this.PropertyChanging != null))
			{
				// Handlers run synchronously on the caller's thread. An exception from one
				// propagates out of the setter before the field is written.
				this.PropertyChanging(this, emptyChangingEventArgs);
			}
		}
		
		/// <summary>
		/// Every setter calls this once the field holds its new value, passing that property's
		/// name. It is virtual so a subclass can add behaviour around the raise.
		/// </summary>
		protected virtual void SendPropertyChanged(String propertyName)
		{
			// Skipped when no handler is attached, so setting properties on an unobserved entity
			// raises nothing.
			if ((this.PropertyChanged != null))
			{
				// A new args object is created on each call because each one carries a different
				// property name.
				this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}
	}
}
#pragma warning restore 1591
