#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

	/// <summary>
	/// The Name value is the table that LINQ to SQL targets when it builds queries, inserts,
	/// updates and deletes for this type. It must match the database object, including the dbo
	/// schema prefix. Properties without a Column attribute would not be mapped, and no such
	/// property appears here.
	/// </summary>
	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TAPContract")]
	public class VS4TAPContract : INotifyPropertyChanging, INotifyPropertyChanged
	{
		
		/// <summary>
		/// One instance is shared by every object and every property, so each PropertyChanging
		/// event carries the same empty property name. A handler learns that the object is about to
		/// change but not which member is changing. The name reaches listeners only through
		/// PropertyChanged.
		/// </summary>
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
		
		/// <summary>
		/// This field stores the primary key. It is still null after the constructor runs, although
		/// the column is NOT NULL, so it has to be assigned before the object is inserted.
		/// </summary>
		private string _TCntNo;
		
		private System.Nullable<System.DateTime> _TCntDate;
		
		private string _TCntRefNo;
		
		private System.Nullable<System.DateTime> _TCntRefDate;
		
		private string _TCntTPrjCode;
		
		private string _TCntTBraCode;
		
		private string _TCntTEmpCode;
		
		private string _TCntEmployeeName;
		
		private string _TCntAppTEmpCode;
		
		private string _TCntAppEmpName;
		
		private System.Nullable<System.DateTime> _TCntFromDate;
		
		private System.Nullable<System.DateTime> _TCntToDate;
		
		private string _TCntTAPNCode;
		
		private string _TCntTAPUCode;
		
		private string _TCntContactNote;
		
		private string _TCntContactName;
		
		private string _TCntSupplierName;
		
		private string _TCntSupAddress;
		
		private string _TCntTNalCode;
		
		/// <summary>
		/// SmallInt columns map to short?, so the type itself limits stored values to -32768
		/// through 32767. A null field stands for a database NULL.
		/// </summary>
		private System.Nullable<short> _TCntTotalShop;
		
		private System.Nullable<short> _TCntMinShop;
		
		/// <summary>
		/// The Money column maps to decimal?. The setter accepts any decimal, and the column's
		/// range and four decimal places apply only once the value reaches the database.
		/// </summary>
		private System.Nullable<decimal> _TCntMinOrder;
		
		private System.Nullable<short> _TCntMinOrderType;
		
		/// <summary>
		/// Each payment group stores a SmallInt period and an NVarChar(30) ACNo string, and later
		/// in the field list a SmallInt By value. There are ten groups: PAX, TG, Tour, Guide, GD,
		/// Com, Bonus, Bus, TL and KB. Nothing in this class links the three fields of a group, so
		/// each one can be null independently.
		/// </summary>
		private System.Nullable<short> _TCntPayPAXPeriod;
		
		private string _TCntPayPAXACNo;
		
		private System.Nullable<short> _TCntPayTGPeriod;
		
		private string _TCntPayTGACNo;
		
		private System.Nullable<short> _TCntPayTourPeriod;
		
		private string _TCntPayTourACNo;
		
		private System.Nullable<short> _TCntPayGuidePeriod;
		
		private string _TCntPayGuideACNo;
		
		private System.Nullable<short> _TCntPayGDPeriod;
		
		private string _TCntPayGDACNo;
		
		private System.Nullable<short> _TCntPayComPeriod;
		
		private string _TCntPayComACNo;
		
		private string _TCntDescription;
		
		private string _TCntCreateCode;
		
		private string _TCntCreateBy;
		
		private System.Nullable<System.DateTime> _TCntCreateDate;
		
		private string _TCntEditCode;
		
		private string _TCntEditBy;
		
		private System.Nullable<System.DateTime> _TCntEditDate;
		
		/// <summary>
		/// The Confirm, Approve and Cancel groups each pair a SmallInt status with by, date and
		/// note fields. Cancel also has a number. The class never sets any of them from another, so
		/// keeping a status and its date consistent is left to the calling code.
		/// </summary>
		private System.Nullable<short> _TCntConfirmStatus;
		
		private string _TCntConfirmBy;
		
		private System.Nullable<System.DateTime> _TCntConfirmDate;
		
		private string _TCntConfirmNote;
		
		private System.Nullable<short> _TCntApproveStatus;
		
		private string _TCntApproveBy;
		
		private System.Nullable<System.DateTime> _TCntApproveDate;
		
		private string _TCntApproveNote;
		
		private System.Nullable<short> _TCntRevision;
		
		private System.Nullable<short> _TCntCancelStatus;
		
		private string _TCntCancelNo;
		
		private string _TCntCancelBy;
		
		private System.Nullable<System.DateTime> _TCntCancelDate;
		
		private string _TCntCancelNote;
		
		private System.Nullable<short> _TCntFlag1;
		
		private System.Nullable<short> _TCntFlag2;
		
		/// <summary>
		/// Despite the Flag name, this field is a nullable DateTime and maps to a DateTime column.
		/// </summary>
		private System.Nullable<System.DateTime> _TCntFlag3;
		
		private string _TCntReportFile;
		
		private System.Nullable<short> _TCntMode;
		
		private System.Nullable<short> _TCntPayBonusPeriod;
		
		private string _TCntPayBonusACNo;
		
		private System.Nullable<short> _TCntPayBusPeriod;
		
		private string _TCntPayBusACNo;
		
		private System.Nullable<short> _TCntPayTLPeriod;
		
		private string _TCntPayTLACNo;
		
		private System.Nullable<short> _TCntPayKBPeriod;
		
		private string _TCntPayKBACNo;
		
		/// <summary>
		/// These ten By fields complete the payment groups declared earlier. They are declared in a
		/// different order than the Period and ACNo fields, and each is mapped by its own Storage
		/// name, so field order has no effect on the mapping.
		/// </summary>
		private System.Nullable<short> _TCntPayPAXBy;
		
		private System.Nullable<short> _TCntPayTGBy;
		
		private System.Nullable<short> _TCntPayTourBy;
		
		private System.Nullable<short> _TCntPayGuideBy;
		
		private System.Nullable<short> _TCntPayKBBy;
		
		private System.Nullable<short> _TCntPayGDBy;
		
		private System.Nullable<short> _TCntPayTLBy;
		
		private System.Nullable<short> _TCntPayComBy;
		
		private System.Nullable<short> _TCntPayBonusBy;
		
		private System.Nullable<short> _TCntPayBusBy;
		
		private string _TCntPAXNote;
		
    /// <summary>
    /// The constructor leaves every field at its default: null for strings and for each nullable
    /// value. Because it raises no events, a newly created object carries no change notifications
    /// until a setter runs.
    /// </summary>
    public VS4TAPContract()
		{
		}
		
		/// <summary>
		/// IsPrimaryKey makes TCntNo the identity LINQ to SQL uses to find the row on update and
		/// delete and to tell apart cached objects. CanBeNull=false agrees with the NOT NULL
		/// DbType. No column here sets UpdateCheck or IsVersion, so the library's default,
		/// UpdateCheck.Always, applies to every column, and each original value takes part in the
		/// update's concurrency check.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TCntNo
		{
			get
			{
				return this._TCntNo;
			}
			set
			{
				// String != compares contents ordinally, not references. Assigning a separately
				// built string with the same characters as the current key therefore raises no
				// events. A change from null to "" counts as a change and raises both events.
				if ((this._TCntNo != value))
				{
					// PropertyChanging must fire while the field still holds the old value, so
					// that a listener such as a change tracker can record the original before the
					// assignment overwrites it.
					this.SendPropertyChanging();
					this._TCntNo = value;
					// The property name passed here has to match the property exactly. Listeners
					// that refresh by name would miss the update if the string were misspelled.
					this.SendPropertyChanged("TCntNo");
				}
			}
		}
		
		/// <summary>
		/// The .NET DateTime keeps full tick precision in the field, but the SQL DateTime column
		/// stores only about 1/300 of a second. A value read back after saving can therefore differ
		/// slightly from the one assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntDate
		{
			get
			{
				return this._TCntDate;
			}
			set
			{
				// Nullable != uses lifted comparison. With the old value null and a new date, the
				// test is true and both events fire. With both values null, it is false and
				// nothing happens. DateTime equality compares ticks only, so the same instant with
				// a different Kind also counts as no change.
				if ((this._TCntDate != value))
				{
					this.SendPropertyChanging();
					this._TCntDate = value;
					this.SendPropertyChanged("TCntDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntRefNo", DbType="NVarChar(30)")]
		public string TCntRefNo
		{
			get
			{
				return this._TCntRefNo;
			}
			set
			{
				if ((this._TCntRefNo != value))
				{
					this.SendPropertyChanging();
					this._TCntRefNo = value;
					this.SendPropertyChanged("TCntRefNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntRefDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntRefDate
		{
			get
			{
				return this._TCntRefDate;
			}
			set
			{
				if ((this._TCntRefDate != value))
				{
					this.SendPropertyChanging();
					this._TCntRefDate = value;
					this.SendPropertyChanged("TCntRefDate");
				}
			}
		}
		
		/// <summary>
		/// This code string and the neighbouring code columns are plain text. The entity holds no
		/// association to another table, so it does not check that a code exists elsewhere.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTPrjCode", DbType="NVarChar(20)")]
		public string TCntTPrjCode
		{
			get
			{
				return this._TCntTPrjCode;
			}
			set
			{
				if ((this._TCntTPrjCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTPrjCode = value;
					this.SendPropertyChanged("TCntTPrjCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTBraCode", DbType="NVarChar(20)")]
		public string TCntTBraCode
		{
			get
			{
				return this._TCntTBraCode;
			}
			set
			{
				if ((this._TCntTBraCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTBraCode = value;
					this.SendPropertyChanged("TCntTBraCode");
				}
			}
		}
		
		/// <summary>
		/// The setter does not check length. A string longer than the NVarChar(100) limit is stored
		/// in the field and is only constrained when the database receives it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTEmpCode", DbType="NVarChar(100)")]
		public string TCntTEmpCode
		{
			get
			{
				return this._TCntTEmpCode;
			}
			set
			{
				if ((this._TCntTEmpCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTEmpCode = value;
					this.SendPropertyChanged("TCntTEmpCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntEmployeeName", DbType="NVarChar(160)")]
		public string TCntEmployeeName
		{
			get
			{
				return this._TCntEmployeeName;
			}
			set
			{
				if ((this._TCntEmployeeName != value))
				{
					this.SendPropertyChanging();
					this._TCntEmployeeName = value;
					this.SendPropertyChanged("TCntEmployeeName");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntAppTEmpCode", DbType="NVarChar(100)")]
		public string TCntAppTEmpCode
		{
			get
			{
				return this._TCntAppTEmpCode;
			}
			set
			{
				if ((this._TCntAppTEmpCode != value))
				{
					this.SendPropertyChanging();
					this._TCntAppTEmpCode = value;
					this.SendPropertyChanged("TCntAppTEmpCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntAppEmpName", DbType="NVarChar(160)")]
		public string TCntAppEmpName
		{
			get
			{
				return this._TCntAppEmpName;
			}
			set
			{
				if ((this._TCntAppEmpName != value))
				{
					this.SendPropertyChanging();
					this._TCntAppEmpName = value;
					this.SendPropertyChanged("TCntAppEmpName");
				}
			}
		}
		
		/// <summary>
		/// TCntFromDate and TCntToDate are set independently and never compared. A from-date later
		/// than the to-date is stored exactly as given.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntFromDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntFromDate
		{
			get
			{
				return this._TCntFromDate;
			}
			set
			{
				if ((this._TCntFromDate != value))
				{
					this.SendPropertyChanging();
					this._TCntFromDate = value;
					this.SendPropertyChanged("TCntFromDate");
				}
			}
		}
		
		/// <summary>
		/// A null end date is allowed, like every other nullable column in this class.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntToDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntToDate
		{
			get
			{
				return this._TCntToDate;
			}
			set
			{
				if ((this._TCntToDate != value))
				{
					this.SendPropertyChanging();
					this._TCntToDate = value;
					this.SendPropertyChanged("TCntToDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTAPNCode", DbType="NVarChar(30)")]
		public string TCntTAPNCode
		{
			get
			{
				return this._TCntTAPNCode;
			}
			set
			{
				if ((this._TCntTAPNCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTAPNCode = value;
					this.SendPropertyChanged("TCntTAPNCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTAPUCode", DbType="NVarChar(30)")]
		public string TCntTAPUCode
		{
			get
			{
				return this._TCntTAPUCode;
			}
			set
			{
				if ((this._TCntTAPUCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTAPUCode = value;
					this.SendPropertyChanged("TCntTAPUCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntContactNote", DbType="NVarChar(100)")]
		public string TCntContactNote
		{
			get
			{
				return this._TCntContactNote;
			}
			set
			{
				if ((this._TCntContactNote != value))
				{
					this.SendPropertyChanging();
					this._TCntContactNote = value;
					this.SendPropertyChanged("TCntContactNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntContactName", DbType="NVarChar(160)")]
		public string TCntContactName
		{
			get
			{
				return this._TCntContactName;
			}
			set
			{
				if ((this._TCntContactName != value))
				{
					this.SendPropertyChanging();
					this._TCntContactName = value;
					this.SendPropertyChanged("TCntContactName");
				}
			}
		}
		
		/// <summary>
		/// The NVarChar(200) length is not enforced here. For example, assigning a 201-character
		/// name succeeds and raises both events, and the limit applies only when the row is
		/// written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntSupplierName", DbType="NVarChar(200)")]
		public string TCntSupplierName
		{
			get
			{
				return this._TCntSupplierName;
			}
			set
			{
				if ((this._TCntSupplierName != value))
				{
					this.SendPropertyChanging();
					this._TCntSupplierName = value;
					this.SendPropertyChanged("TCntSupplierName");
				}
			}
		}
		
		/// <summary>
		/// This column allows 255 characters, the longest NVarChar limit on this table, which it
		/// shares with TCntDescription and TCntPAXNote.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntSupAddress", DbType="NVarChar(255)")]
		public string TCntSupAddress
		{
			get
			{
				return this._TCntSupAddress;
			}
			set
			{
				if ((this._TCntSupAddress != value))
				{
					this.SendPropertyChanging();
					this._TCntSupAddress = value;
					this.SendPropertyChanged("TCntSupAddress");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTNalCode", DbType="NVarChar(30)")]
		public string TCntTNalCode
		{
			get
			{
				return this._TCntTNalCode;
			}
			set
			{
				if ((this._TCntTNalCode != value))
				{
					this.SendPropertyChanging();
					this._TCntTNalCode = value;
					this.SendPropertyChanged("TCntTNalCode");
				}
			}
		}
		
		/// <summary>
		/// Counts such as this one are SmallInt values. The setter allows negative values, because
		/// short admits them and no range check is made.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntTotalShop", DbType="SmallInt")]
		public System.Nullable<short> TCntTotalShop
		{
			get
			{
				return this._TCntTotalShop;
			}
			set
			{
				if ((this._TCntTotalShop != value))
				{
					this.SendPropertyChanging();
					this._TCntTotalShop = value;
					this.SendPropertyChanged("TCntTotalShop");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntMinShop", DbType="SmallInt")]
		public System.Nullable<short> TCntMinShop
		{
			get
			{
				return this._TCntMinShop;
			}
			set
			{
				if ((this._TCntMinShop != value))
				{
					this.SendPropertyChanging();
					this._TCntMinShop = value;
					this.SendPropertyChanged("TCntMinShop");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntMinOrder", DbType="Money")]
		public System.Nullable<decimal> TCntMinOrder
		{
			get
			{
				return this._TCntMinOrder;
			}
			set
			{
				// Decimal equality ignores trailing zeros, so replacing 100.0m with 100.00m
				// compares equal and raises no events. Changing 100m to 100.5m raises both events.
				if ((this._TCntMinOrder != value))
				{
					this.SendPropertyChanging();
					this._TCntMinOrder = value;
					this.SendPropertyChanged("TCntMinOrder");
				}
			}
		}
		
		/// <summary>
		/// This SmallInt is paired by name with TCntMinOrder, but the class applies no rule that
		/// connects the two values.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntMinOrderType", DbType="SmallInt")]
		public System.Nullable<short> TCntMinOrderType
		{
			get
			{
				return this._TCntMinOrderType;
			}
			set
			{
				if ((this._TCntMinOrderType != value))
				{
					this.SendPropertyChanging();
					this._TCntMinOrderType = value;
					this.SendPropertyChanged("TCntMinOrderType");
				}
			}
		}
		
		/// <summary>
		/// This is the first of the Period and ACNo pairs. Each pair follows the same pattern, and
		/// every setter raises its own events even when a caller updates both members of a pair
		/// together.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayPAXPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayPAXPeriod
		{
			get
			{
				return this._TCntPayPAXPeriod;
			}
			set
			{
				if ((this._TCntPayPAXPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayPAXPeriod = value;
					this.SendPropertyChanged("TCntPayPAXPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayPAXACNo", DbType="NVarChar(30)")]
		public string TCntPayPAXACNo
		{
			get
			{
				return this._TCntPayPAXACNo;
			}
			set
			{
				if ((this._TCntPayPAXACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayPAXACNo = value;
					this.SendPropertyChanged("TCntPayPAXACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTGPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTGPeriod
		{
			get
			{
				return this._TCntPayTGPeriod;
			}
			set
			{
				if ((this._TCntPayTGPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTGPeriod = value;
					this.SendPropertyChanged("TCntPayTGPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTGACNo", DbType="NVarChar(30)")]
		public string TCntPayTGACNo
		{
			get
			{
				return this._TCntPayTGACNo;
			}
			set
			{
				if ((this._TCntPayTGACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTGACNo = value;
					this.SendPropertyChanged("TCntPayTGACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTourPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTourPeriod
		{
			get
			{
				return this._TCntPayTourPeriod;
			}
			set
			{
				if ((this._TCntPayTourPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTourPeriod = value;
					this.SendPropertyChanged("TCntPayTourPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTourACNo", DbType="NVarChar(30)")]
		public string TCntPayTourACNo
		{
			get
			{
				return this._TCntPayTourACNo;
			}
			set
			{
				if ((this._TCntPayTourACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTourACNo = value;
					this.SendPropertyChanged("TCntPayTourACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGuidePeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayGuidePeriod
		{
			get
			{
				return this._TCntPayGuidePeriod;
			}
			set
			{
				if ((this._TCntPayGuidePeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGuidePeriod = value;
					this.SendPropertyChanged("TCntPayGuidePeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGuideACNo", DbType="NVarChar(30)")]
		public string TCntPayGuideACNo
		{
			get
			{
				return this._TCntPayGuideACNo;
			}
			set
			{
				if ((this._TCntPayGuideACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGuideACNo = value;
					this.SendPropertyChanged("TCntPayGuideACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGDPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayGDPeriod
		{
			get
			{
				return this._TCntPayGDPeriod;
			}
			set
			{
				if ((this._TCntPayGDPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGDPeriod = value;
					this.SendPropertyChanged("TCntPayGDPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGDACNo", DbType="NVarChar(30)")]
		public string TCntPayGDACNo
		{
			get
			{
				return this._TCntPayGDACNo;
			}
			set
			{
				if ((this._TCntPayGDACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGDACNo = value;
					this.SendPropertyChanged("TCntPayGDACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayComPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayComPeriod
		{
			get
			{
				return this._TCntPayComPeriod;
			}
			set
			{
				if ((this._TCntPayComPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayComPeriod = value;
					this.SendPropertyChanged("TCntPayComPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayComACNo", DbType="NVarChar(30)")]
		public string TCntPayComACNo
		{
			get
			{
				return this._TCntPayComACNo;
			}
			set
			{
				if ((this._TCntPayComACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayComACNo = value;
					this.SendPropertyChanged("TCntPayComACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntDescription", DbType="NVarChar(255)")]
		public string TCntDescription
		{
			get
			{
				return this._TCntDescription;
			}
			set
			{
				if ((this._TCntDescription != value))
				{
					this.SendPropertyChanging();
					this._TCntDescription = value;
					this.SendPropertyChanged("TCntDescription");
				}
			}
		}
		
		/// <summary>
		/// The Create, Edit, Confirm, Approve and Cancel audit fields are ordinary columns. No
		/// setter fills in a user or a date automatically, so whatever the caller assigns is what
		/// gets stored.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCreateCode", DbType="NVarChar(30)")]
		public string TCntCreateCode
		{
			get
			{
				return this._TCntCreateCode;
			}
			set
			{
				if ((this._TCntCreateCode != value))
				{
					this.SendPropertyChanging();
					this._TCntCreateCode = value;
					this.SendPropertyChanged("TCntCreateCode");
				}
			}
		}
		
		/// <summary>
		/// The By columns for audit users are NVarChar(140). The Code columns beside them are
		/// NVarChar(30).
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCreateBy", DbType="NVarChar(140)")]
		public string TCntCreateBy
		{
			get
			{
				return this._TCntCreateBy;
			}
			set
			{
				if ((this._TCntCreateBy != value))
				{
					this.SendPropertyChanging();
					this._TCntCreateBy = value;
					this.SendPropertyChanged("TCntCreateBy");
				}
			}
		}
		
		/// <summary>
		/// Like the other audit dates, this holds only what the caller assigns. Leaving it null
		/// stores NULL.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCreateDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntCreateDate
		{
			get
			{
				return this._TCntCreateDate;
			}
			set
			{
				if ((this._TCntCreateDate != value))
				{
					this.SendPropertyChanging();
					this._TCntCreateDate = value;
					this.SendPropertyChanged("TCntCreateDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntEditCode", DbType="NVarChar(30)")]
		public string TCntEditCode
		{
			get
			{
				return this._TCntEditCode;
			}
			set
			{
				if ((this._TCntEditCode != value))
				{
					this.SendPropertyChanging();
					this._TCntEditCode = value;
					this.SendPropertyChanged("TCntEditCode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntEditBy", DbType="NVarChar(140)")]
		public string TCntEditBy
		{
			get
			{
				return this._TCntEditBy;
			}
			set
			{
				if ((this._TCntEditBy != value))
				{
					this.SendPropertyChanging();
					this._TCntEditBy = value;
					this.SendPropertyChanged("TCntEditBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntEditDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntEditDate
		{
			get
			{
				return this._TCntEditDate;
			}
			set
			{
				if ((this._TCntEditDate != value))
				{
					this.SendPropertyChanging();
					this._TCntEditDate = value;
					this.SendPropertyChanged("TCntEditDate");
				}
			}
		}
		
		/// <summary>
		/// Status values are short? with no allowed set defined in this class. Null, zero and any
		/// other short are all accepted as they are.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntConfirmStatus", DbType="SmallInt")]
		public System.Nullable<short> TCntConfirmStatus
		{
			get
			{
				return this._TCntConfirmStatus;
			}
			set
			{
				if ((this._TCntConfirmStatus != value))
				{
					this.SendPropertyChanging();
					this._TCntConfirmStatus = value;
					this.SendPropertyChanged("TCntConfirmStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntConfirmBy", DbType="NVarChar(140)")]
		public string TCntConfirmBy
		{
			get
			{
				return this._TCntConfirmBy;
			}
			set
			{
				if ((this._TCntConfirmBy != value))
				{
					this.SendPropertyChanging();
					this._TCntConfirmBy = value;
					this.SendPropertyChanged("TCntConfirmBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntConfirmDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntConfirmDate
		{
			get
			{
				return this._TCntConfirmDate;
			}
			set
			{
				if ((this._TCntConfirmDate != value))
				{
					this.SendPropertyChanging();
					this._TCntConfirmDate = value;
					this.SendPropertyChanged("TCntConfirmDate");
				}
			}
		}
		
		/// <summary>
		/// The Confirm, Approve and Cancel notes are each limited to NVarChar(80) by the column
		/// only.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntConfirmNote", DbType="NVarChar(80)")]
		public string TCntConfirmNote
		{
			get
			{
				return this._TCntConfirmNote;
			}
			set
			{
				if ((this._TCntConfirmNote != value))
				{
					this.SendPropertyChanging();
					this._TCntConfirmNote = value;
					this.SendPropertyChanged("TCntConfirmNote");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntApproveStatus", DbType="SmallInt")]
		public System.Nullable<short> TCntApproveStatus
		{
			get
			{
				return this._TCntApproveStatus;
			}
			set
			{
				if ((this._TCntApproveStatus != value))
				{
					this.SendPropertyChanging();
					this._TCntApproveStatus = value;
					this.SendPropertyChanged("TCntApproveStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntApproveBy", DbType="NVarChar(140)")]
		public string TCntApproveBy
		{
			get
			{
				return this._TCntApproveBy;
			}
			set
			{
				if ((this._TCntApproveBy != value))
				{
					this.SendPropertyChanging();
					this._TCntApproveBy = value;
					this.SendPropertyChanged("TCntApproveBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntApproveDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntApproveDate
		{
			get
			{
				return this._TCntApproveDate;
			}
			set
			{
				if ((this._TCntApproveDate != value))
				{
					this.SendPropertyChanging();
					this._TCntApproveDate = value;
					this.SendPropertyChanged("TCntApproveDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntApproveNote", DbType="NVarChar(80)")]
		public string TCntApproveNote
		{
			get
			{
				return this._TCntApproveNote;
			}
			set
			{
				if ((this._TCntApproveNote != value))
				{
					this.SendPropertyChanging();
					this._TCntApproveNote = value;
					this.SendPropertyChanged("TCntApproveNote");
				}
			}
		}
		
		/// <summary>
		/// The revision number is never incremented by the class. It is not marked IsVersion, so
		/// LINQ to SQL treats it as plain data rather than as a concurrency token.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntRevision", DbType="SmallInt")]
		public System.Nullable<short> TCntRevision
		{
			get
			{
				return this._TCntRevision;
			}
			set
			{
				if ((this._TCntRevision != value))
				{
					this.SendPropertyChanging();
					this._TCntRevision = value;
					this.SendPropertyChanged("TCntRevision");
				}
			}
		}
		
		/// <summary>
		/// The cancel group adds its own NVarChar(30) number to the status, by, date and note
		/// pattern. It is not linked to TCntNo in any way.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCancelStatus", DbType="SmallInt")]
		public System.Nullable<short> TCntCancelStatus
		{
			get
			{
				return this._TCntCancelStatus;
			}
			set
			{
				if ((this._TCntCancelStatus != value))
				{
					this.SendPropertyChanging();
					this._TCntCancelStatus = value;
					this.SendPropertyChanged("TCntCancelStatus");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCancelNo", DbType="NVarChar(30)")]
		public string TCntCancelNo
		{
			get
			{
				return this._TCntCancelNo;
			}
			set
			{
				if ((this._TCntCancelNo != value))
				{
					this.SendPropertyChanging();
					this._TCntCancelNo = value;
					this.SendPropertyChanged("TCntCancelNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCancelBy", DbType="NVarChar(140)")]
		public string TCntCancelBy
		{
			get
			{
				return this._TCntCancelBy;
			}
			set
			{
				if ((this._TCntCancelBy != value))
				{
					this.SendPropertyChanging();
					this._TCntCancelBy = value;
					this.SendPropertyChanged("TCntCancelBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCancelDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntCancelDate
		{
			get
			{
				return this._TCntCancelDate;
			}
			set
			{
				if ((this._TCntCancelDate != value))
				{
					this.SendPropertyChanging();
					this._TCntCancelDate = value;
					this.SendPropertyChanged("TCntCancelDate");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntCancelNote", DbType="NVarChar(80)")]
		public string TCntCancelNote
		{
			get
			{
				return this._TCntCancelNote;
			}
			set
			{
				if ((this._TCntCancelNote != value))
				{
					this.SendPropertyChanging();
					this._TCntCancelNote = value;
					this.SendPropertyChanged("TCntCancelNote");
				}
			}
		}
		
		/// <summary>
		/// TCntFlag1 and TCntFlag2 are SmallInt values with no meaning fixed in this class.
		/// TCntFlag3, the next property, holds a DateTime.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntFlag1", DbType="SmallInt")]
		public System.Nullable<short> TCntFlag1
		{
			get
			{
				return this._TCntFlag1;
			}
			set
			{
				if ((this._TCntFlag1 != value))
				{
					this.SendPropertyChanging();
					this._TCntFlag1 = value;
					this.SendPropertyChanged("TCntFlag1");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntFlag2", DbType="SmallInt")]
		public System.Nullable<short> TCntFlag2
		{
			get
			{
				return this._TCntFlag2;
			}
			set
			{
				if ((this._TCntFlag2 != value))
				{
					this.SendPropertyChanging();
					this._TCntFlag2 = value;
					this.SendPropertyChanged("TCntFlag2");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TCntFlag3
		{
			get
			{
				return this._TCntFlag3;
			}
			set
			{
				if ((this._TCntFlag3 != value))
				{
					this.SendPropertyChanging();
					this._TCntFlag3 = value;
					this.SendPropertyChanged("TCntFlag3");
				}
			}
		}
		
		/// <summary>
		/// The column allows at most 50 characters. Only the string is stored here, and the class
		/// never opens or checks any file.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntReportFile", DbType="NVarChar(50)")]
		public string TCntReportFile
		{
			get
			{
				return this._TCntReportFile;
			}
			set
			{
				if ((this._TCntReportFile != value))
				{
					this.SendPropertyChanging();
					this._TCntReportFile = value;
					this.SendPropertyChanged("TCntReportFile");
				}
			}
		}
		
		/// <summary>
		/// This is a SmallInt with no values defined in this class. Assigning the same short value
		/// again raises no events.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntMode", DbType="SmallInt")]
		public System.Nullable<short> TCntMode
		{
			get
			{
				return this._TCntMode;
			}
			set
			{
				if ((this._TCntMode != value))
				{
					this.SendPropertyChanging();
					this._TCntMode = value;
					this.SendPropertyChanged("TCntMode");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBonusPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayBonusPeriod
		{
			get
			{
				return this._TCntPayBonusPeriod;
			}
			set
			{
				if ((this._TCntPayBonusPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBonusPeriod = value;
					this.SendPropertyChanged("TCntPayBonusPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBonusACNo", DbType="NVarChar(30)")]
		public string TCntPayBonusACNo
		{
			get
			{
				return this._TCntPayBonusACNo;
			}
			set
			{
				if ((this._TCntPayBonusACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBonusACNo = value;
					this.SendPropertyChanged("TCntPayBonusACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBusPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayBusPeriod
		{
			get
			{
				return this._TCntPayBusPeriod;
			}
			set
			{
				if ((this._TCntPayBusPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBusPeriod = value;
					this.SendPropertyChanged("TCntPayBusPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBusACNo", DbType="NVarChar(30)")]
		public string TCntPayBusACNo
		{
			get
			{
				return this._TCntPayBusACNo;
			}
			set
			{
				if ((this._TCntPayBusACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBusACNo = value;
					this.SendPropertyChanged("TCntPayBusACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTLPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTLPeriod
		{
			get
			{
				return this._TCntPayTLPeriod;
			}
			set
			{
				if ((this._TCntPayTLPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTLPeriod = value;
					this.SendPropertyChanged("TCntPayTLPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTLACNo", DbType="NVarChar(30)")]
		public string TCntPayTLACNo
		{
			get
			{
				return this._TCntPayTLACNo;
			}
			set
			{
				if ((this._TCntPayTLACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTLACNo = value;
					this.SendPropertyChanged("TCntPayTLACNo");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayKBPeriod", DbType="SmallInt")]
		public System.Nullable<short> TCntPayKBPeriod
		{
			get
			{
				return this._TCntPayKBPeriod;
			}
			set
			{
				if ((this._TCntPayKBPeriod != value))
				{
					this.SendPropertyChanging();
					this._TCntPayKBPeriod = value;
					this.SendPropertyChanged("TCntPayKBPeriod");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayKBACNo", DbType="NVarChar(30)")]
		public string TCntPayKBACNo
		{
			get
			{
				return this._TCntPayKBACNo;
			}
			set
			{
				if ((this._TCntPayKBACNo != value))
				{
					this.SendPropertyChanging();
					this._TCntPayKBACNo = value;
					this.SendPropertyChanged("TCntPayKBACNo");
				}
			}
		}
		
		/// <summary>
		/// This is the first of the ten By properties for the payment groups. Like the Period
		/// properties, each is a short? and is independent of the others in its group.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayPAXBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayPAXBy
		{
			get
			{
				return this._TCntPayPAXBy;
			}
			set
			{
				if ((this._TCntPayPAXBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayPAXBy = value;
					this.SendPropertyChanged("TCntPayPAXBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTGBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTGBy
		{
			get
			{
				return this._TCntPayTGBy;
			}
			set
			{
				if ((this._TCntPayTGBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTGBy = value;
					this.SendPropertyChanged("TCntPayTGBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTourBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTourBy
		{
			get
			{
				return this._TCntPayTourBy;
			}
			set
			{
				if ((this._TCntPayTourBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTourBy = value;
					this.SendPropertyChanged("TCntPayTourBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGuideBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayGuideBy
		{
			get
			{
				return this._TCntPayGuideBy;
			}
			set
			{
				if ((this._TCntPayGuideBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGuideBy = value;
					this.SendPropertyChanged("TCntPayGuideBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayKBBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayKBBy
		{
			get
			{
				return this._TCntPayKBBy;
			}
			set
			{
				if ((this._TCntPayKBBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayKBBy = value;
					this.SendPropertyChanged("TCntPayKBBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayGDBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayGDBy
		{
			get
			{
				return this._TCntPayGDBy;
			}
			set
			{
				if ((this._TCntPayGDBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayGDBy = value;
					this.SendPropertyChanged("TCntPayGDBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayTLBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayTLBy
		{
			get
			{
				return this._TCntPayTLBy;
			}
			set
			{
				if ((this._TCntPayTLBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayTLBy = value;
					this.SendPropertyChanged("TCntPayTLBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayComBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayComBy
		{
			get
			{
				return this._TCntPayComBy;
			}
			set
			{
				if ((this._TCntPayComBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayComBy = value;
					this.SendPropertyChanged("TCntPayComBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBonusBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayBonusBy
		{
			get
			{
				return this._TCntPayBonusBy;
			}
			set
			{
				if ((this._TCntPayBonusBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBonusBy = value;
					this.SendPropertyChanged("TCntPayBonusBy");
				}
			}
		}
		
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPayBusBy", DbType="SmallInt")]
		public System.Nullable<short> TCntPayBusBy
		{
			get
			{
				return this._TCntPayBusBy;
			}
			set
			{
				if ((this._TCntPayBusBy != value))
				{
					this.SendPropertyChanging();
					this._TCntPayBusBy = value;
					this.SendPropertyChanged("TCntPayBusBy");
				}
			}
		}
		
		/// <summary>
		/// This is the last mapped column. Its NVarChar(255) limit is enforced only by the
		/// database.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TCntPAXNote", DbType="NVarChar(255)")]
		public string TCntPAXNote
		{
			get
			{
				return this._TCntPAXNote;
			}
			set
			{
				// As in every setter, assigning the current value, including null over null, skips
				// both events. Listeners therefore see only actual changes.
				if ((this._TCntPAXNote != value))
				{
					this.SendPropertyChanging();
					this._TCntPAXNote = value;
					this.SendPropertyChanged("TCntPAXNote");
				}
			}
		}

		/// <summary>
		/// This event is raised before a field is written, always with the shared empty-name
		/// arguments.
		/// </summary>
		public event PropertyChangingEventHandler PropertyChanging;

		/// <summary>
		/// This event is raised after a field is written, with the property's name. A listener that
		/// needs old and new values has to capture the old value when PropertyChanging fires.
		/// </summary>
		public event PropertyChangedEventHandler PropertyChanged;

		/// <summary>
		/// This method is virtual, so a subclass can add work or suppress the notice. Every setter
		/// calls it before writing its field, and it passes no property name.
		/// </summary>
		protected virtual void SendPropertyChanging()
		{
			// With no subscribers the event is null, and the method does nothing rather than
			// throwing.
			if ((this.PropertyChanging != null))
			{
				this.PropertyChanging(this, emptyChangingEventArgs);
			}
		}
		
		/// <summary>
		/// This method is called after each field write with the changed property's name. A
		/// subclass override that skips the base call would stop all PropertyChanged notices.
		/// </summary>
		protected virtual void SendPropertyChanged(String propertyName)
		{
			if ((this.PropertyChanged != null))
			{
				// Unlike the changing notice, each call allocates new arguments, because every
				// notice carries a different property name.
				this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}
	}
}
#pragma warning restore 1591
