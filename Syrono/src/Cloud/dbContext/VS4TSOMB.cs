#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Collections.Generic;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TSOMB")]
	public partial class VS4TSOMB : INotifyPropertyChanging, INotifyPropertyChanged
	{
		
		/// <summary>
		/// A single args object is reused by SendPropertyChanging for every property, so a
		/// PropertyChanging handler learns that some column is about to change but not which one.
		/// The PropertyChanged call that follows carries the name.
		/// </summary>
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);
		
		/// <summary>
		/// Backing store for the first half of the composite key, which is also the foreign key to
		/// VS4TSO. The VS4TSO setter writes this field directly, so it can change without passing
		/// through the TSOBTSODNo setter.
		/// </summary>
		private string _TSOBTSODNo;
		
		/// <summary>
		/// Second half of the composite key. Together with _TSOBTSODNo it must be unique per row,
		/// so two lines under the same parent need distinct values here.
		/// </summary>
		private int _TSOBLn;
		
		/// <summary>
		/// Nullable columns use Nullable&lt;T&gt; fields, so a database NULL loads as null rather
		/// than 0 and the setters can tell null from zero.
		/// </summary>
		private System.Nullable<short> _TSOBType;
		
		private string _TSOBJobCode;
		
		private string _TSOBGroupName;
		
		private string _TSOBTOInCode;
		
		private string _TSOBTPOSCode;
		
		private string _TSOBCustom1;
		
		private string _TSOBCustom2;
		
		private string _TSOBCustom3;
		
		private string _TSOBCustom4;
		
		private string _TSOBCustom5;
		
		private string _TSOBShippingMark;
		
		private string _TSOBPOSCode;
		
		private string _TSOBFactoryCode;
		
		private string _TSOBPOSName;
		
		private string _TSOBOLDPOSName;
		
		private System.Nullable<decimal> _TSOBCost;
		
		private System.Nullable<decimal> _TSOBPrice;
		
		private System.Nullable<double> _TSOBPerQuantity;
		
		private System.Nullable<double> _TSOBUnitFactor;
		
		private System.Nullable<double> _TSOBQuantityCalc;
		
		private System.Nullable<short> _TSOBUnitCalc;
		
		private string _TSOBAcceptError;
		
		private string _TSOBQuantityText;
		
		private System.Nullable<double> _TSOBQuantity;
		
		private string _TSOBTUntCode;
		
		private System.Nullable<double> _TSOBQuantity2;
		
		private string _TSOBTUntCode2;
		
		private System.Nullable<double> _TSOBQuantity3;
		
		private string _TSOBTUntCode3;
		
		private System.Nullable<double> _TSOBCostAmount;
		
		private System.Nullable<double> _TSOBAmount;
		
		private string _TSOBDiscountText;
		
		private System.Nullable<decimal> _TSOBDiscountTotal;
		
		private System.Nullable<decimal> _TSOBNetAmount;
		
		private System.Nullable<short> _TSOBTaxType;
		
		private System.Nullable<decimal> _TSOBTaxBase;
		
		private System.Nullable<decimal> _TSOBWTAXBase;
		
		private System.Nullable<decimal> _TSOBAmountVAT;
		
		private System.Nullable<decimal> _TSOBAmountWTAX;
		
		private string _TSOBPromotionType;
		
		private string _TSOBFreeCode;
		
		private System.Nullable<double> _TSOBIsPremium;
		
		private string _TSOBDescription;
		
		private System.Nullable<System.DateTime> _TSOBUseDate;
		
		private string _TSOBSourceNo;
		
		private System.Nullable<int> _TSOBSourceLn;
		
		private string _TSOBTIvoNo;
		
		private System.Nullable<double> _TSOBTotalDelivery;
		
		private System.Nullable<double> _TSOBTotalDelivery2;
		
		private System.Nullable<double> _TSOBTotalDelivery3;
		
		private System.Nullable<double> _TSOBTotalArrear;
		
		private System.Nullable<double> _TSOBTotalArrear2;
		
		private System.Nullable<double> _TSOBTotalArrear3;
		
		private System.Nullable<double> _TSOBTotalJob;
		
		private System.Nullable<double> _TSOBTotalJob2;
		
		private System.Nullable<double> _TSOBTotalJob3;
		
		private System.Nullable<double> _TSOBTotalJobArr;
		
		private System.Nullable<double> _TSOBTotalJobArr2;
		
		private System.Nullable<double> _TSOBTotalJobArr3;
		
		private System.Nullable<short> _TSOBDayProcess;
		
		private string _TSOBTLctCode;
		
		private System.Nullable<double> _TSOBFG;
		
		private System.Nullable<double> _TSOBJobRequest;
		
		private System.Nullable<System.DateTime> _TSOBRequestDate;
		
		private System.Nullable<System.DateTime> _TSOBReadyDate;
		
		private System.Nullable<short> _TSOBStatus;
		
		private System.Nullable<short> _TSOBManualClose;
		
		private System.Nullable<short> _TSOBFlag1;
		
		private System.Nullable<short> _TSOBFlag2;
		
		private System.Nullable<System.DateTime> _TSOBFlag3;
		
		private System.Nullable<decimal> _TSOBPremiumCost;
		
		private System.Nullable<double> _TSOBTotalInv2;
		
		private System.Nullable<double> _TSOBTotalInv3;
		
		private System.Nullable<double> _TSOBTotalInv;
		
		private System.Nullable<double> _TSOBTotalMDS;
		
		private System.Nullable<double> _TSOBTotalMDS2;
		
		private System.Nullable<double> _TSOBTotalMDS3;
		
		private string _TSOBTARWCode;
		
		private string _TSOBTRCACode;
		
		private System.Nullable<short> _TSOBStockFlag;
		
		private System.Nullable<double> _TSOBMinimumOrder;
		
		private System.Nullable<double> _TSOBTotalInvArr;
		
		private System.Nullable<double> _TSOBTotalInvArr2;
		
		private System.Nullable<double> _TSOBTotalInvArr3;
		
		private System.Nullable<double> _TSOBBaseArrears;
		
		private System.Nullable<double> _TSOBBaseInvArr;
		
		private System.Nullable<double> _TSOBBaseJobArr;
		
		private System.Nullable<double> _TSOBBaseMDSArr;
		
		private string _TSOBWelfareRate;
		
		private System.Nullable<decimal> _TSOBControlQty;
		
		private string _TSOBKindOfPack;
		
		private System.Nullable<double> _TSOBPcsPerCarton;
		
		private System.Nullable<double> _TSOBTotalCarton;
		
		private string _TSOBTLblCode;
		
		/// <summary>
		/// Holds the parent VS4TSO. default(EntityRef) starts unloaded and unassigned;
		/// HasLoadedOrAssignedValue becomes true once the DataContext loads it or the VS4TSO setter
		/// assigns it, even to null.
		/// </summary>
		private EntityRef<VS4TSO> _VS4TSO;
		
    #region Extensibility Method Definitions
    /// <summary>
    /// Any of these hooks may be implemented in another part of this partial class. A hook with no
    /// implementation is removed together with its calls, so the setters do no extra work for it.
    /// OnCreated runs at the end of the constructor.
    /// </summary>
    partial void OnCreated();
    /// <summary>
    /// Each Changing hook receives the incoming value before the field is written, so it can
    /// inspect the value or throw to abort the assignment. The matching Changed hook runs after
    /// both notifications, with the new value already stored.
    /// </summary>
    partial void OnTSOBTSODNoChanging(string value);
    partial void OnTSOBTSODNoChanged();
    partial void OnTSOBLnChanging(int value);
    partial void OnTSOBLnChanged();
    partial void OnTSOBTypeChanging(System.Nullable<short> value);
    partial void OnTSOBTypeChanged();
    partial void OnTSOBJobCodeChanging(string value);
    partial void OnTSOBJobCodeChanged();
    partial void OnTSOBGroupNameChanging(string value);
    partial void OnTSOBGroupNameChanged();
    partial void OnTSOBTOInCodeChanging(string value);
    partial void OnTSOBTOInCodeChanged();
    partial void OnTSOBTPOSCodeChanging(string value);
    partial void OnTSOBTPOSCodeChanged();
    partial void OnTSOBCustom1Changing(string value);
    partial void OnTSOBCustom1Changed();
    partial void OnTSOBCustom2Changing(string value);
    partial void OnTSOBCustom2Changed();
    partial void OnTSOBCustom3Changing(string value);
    partial void OnTSOBCustom3Changed();
    partial void OnTSOBCustom4Changing(string value);
    partial void OnTSOBCustom4Changed();
    partial void OnTSOBCustom5Changing(string value);
    partial void OnTSOBCustom5Changed();
    partial void OnTSOBShippingMarkChanging(string value);
    partial void OnTSOBShippingMarkChanged();
    partial void OnTSOBPOSCodeChanging(string value);
    partial void OnTSOBPOSCodeChanged();
    partial void OnTSOBFactoryCodeChanging(string value);
    partial void OnTSOBFactoryCodeChanged();
    partial void OnTSOBPOSNameChanging(string value);
    partial void OnTSOBPOSNameChanged();
    partial void OnTSOBOLDPOSNameChanging(string value);
    partial void OnTSOBOLDPOSNameChanged();
    partial void OnTSOBCostChanging(System.Nullable<decimal> value);
    partial void OnTSOBCostChanged();
    partial void OnTSOBPriceChanging(System.Nullable<decimal> value);
    partial void OnTSOBPriceChanged();
    partial void OnTSOBPerQuantityChanging(System.Nullable<double> value);
    partial void OnTSOBPerQuantityChanged();
    partial void OnTSOBUnitFactorChanging(System.Nullable<double> value);
    partial void OnTSOBUnitFactorChanged();
    partial void OnTSOBQuantityCalcChanging(System.Nullable<double> value);
    partial void OnTSOBQuantityCalcChanged();
    partial void OnTSOBUnitCalcChanging(System.Nullable<short> value);
    partial void OnTSOBUnitCalcChanged();
    partial void OnTSOBAcceptErrorChanging(string value);
    partial void OnTSOBAcceptErrorChanged();
    partial void OnTSOBQuantityTextChanging(string value);
    partial void OnTSOBQuantityTextChanged();
    partial void OnTSOBQuantityChanging(System.Nullable<double> value);
    partial void OnTSOBQuantityChanged();
    partial void OnTSOBTUntCodeChanging(string value);
    partial void OnTSOBTUntCodeChanged();
    partial void OnTSOBQuantity2Changing(System.Nullable<double> value);
    partial void OnTSOBQuantity2Changed();
    partial void OnTSOBTUntCode2Changing(string value);
    partial void OnTSOBTUntCode2Changed();
    partial void OnTSOBQuantity3Changing(System.Nullable<double> value);
    partial void OnTSOBQuantity3Changed();
    partial void OnTSOBTUntCode3Changing(string value);
    partial void OnTSOBTUntCode3Changed();
    partial void OnTSOBCostAmountChanging(System.Nullable<double> value);
    partial void OnTSOBCostAmountChanged();
    partial void OnTSOBAmountChanging(System.Nullable<double> value);
    partial void OnTSOBAmountChanged();
    partial void OnTSOBDiscountTextChanging(string value);
    partial void OnTSOBDiscountTextChanged();
    partial void OnTSOBDiscountTotalChanging(System.Nullable<decimal> value);
    partial void OnTSOBDiscountTotalChanged();
    partial void OnTSOBNetAmountChanging(System.Nullable<decimal> value);
    partial void OnTSOBNetAmountChanged();
    partial void OnTSOBTaxTypeChanging(System.Nullable<short> value);
    partial void OnTSOBTaxTypeChanged();
    partial void OnTSOBTaxBaseChanging(System.Nullable<decimal> value);
    partial void OnTSOBTaxBaseChanged();
    partial void OnTSOBWTAXBaseChanging(System.Nullable<decimal> value);
    partial void OnTSOBWTAXBaseChanged();
    partial void OnTSOBAmountVATChanging(System.Nullable<decimal> value);
    partial void OnTSOBAmountVATChanged();
    partial void OnTSOBAmountWTAXChanging(System.Nullable<decimal> value);
    partial void OnTSOBAmountWTAXChanged();
    partial void OnTSOBPromotionTypeChanging(string value);
    partial void OnTSOBPromotionTypeChanged();
    partial void OnTSOBFreeCodeChanging(string value);
    partial void OnTSOBFreeCodeChanged();
    partial void OnTSOBIsPremiumChanging(System.Nullable<double> value);
    partial void OnTSOBIsPremiumChanged();
    partial void OnTSOBDescriptionChanging(string value);
    partial void OnTSOBDescriptionChanged();
    partial void OnTSOBUseDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTSOBUseDateChanged();
    partial void OnTSOBSourceNoChanging(string value);
    partial void OnTSOBSourceNoChanged();
    partial void OnTSOBSourceLnChanging(System.Nullable<int> value);
    partial void OnTSOBSourceLnChanged();
    partial void OnTSOBTIvoNoChanging(string value);
    partial void OnTSOBTIvoNoChanged();
    partial void OnTSOBTotalDeliveryChanging(System.Nullable<double> value);
    partial void OnTSOBTotalDeliveryChanged();
    partial void OnTSOBTotalDelivery2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalDelivery2Changed();
    partial void OnTSOBTotalDelivery3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalDelivery3Changed();
    partial void OnTSOBTotalArrearChanging(System.Nullable<double> value);
    partial void OnTSOBTotalArrearChanged();
    partial void OnTSOBTotalArrear2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalArrear2Changed();
    partial void OnTSOBTotalArrear3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalArrear3Changed();
    partial void OnTSOBTotalJobChanging(System.Nullable<double> value);
    partial void OnTSOBTotalJobChanged();
    partial void OnTSOBTotalJob2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalJob2Changed();
    partial void OnTSOBTotalJob3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalJob3Changed();
    partial void OnTSOBTotalJobArrChanging(System.Nullable<double> value);
    partial void OnTSOBTotalJobArrChanged();
    partial void OnTSOBTotalJobArr2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalJobArr2Changed();
    partial void OnTSOBTotalJobArr3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalJobArr3Changed();
    partial void OnTSOBDayProcessChanging(System.Nullable<short> value);
    partial void OnTSOBDayProcessChanged();
    partial void OnTSOBTLctCodeChanging(string value);
    partial void OnTSOBTLctCodeChanged();
    partial void OnTSOBFGChanging(System.Nullable<double> value);
    partial void OnTSOBFGChanged();
    partial void OnTSOBJobRequestChanging(System.Nullable<double> value);
    partial void OnTSOBJobRequestChanged();
    partial void OnTSOBRequestDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTSOBRequestDateChanged();
    partial void OnTSOBReadyDateChanging(System.Nullable<System.DateTime> value);
    partial void OnTSOBReadyDateChanged();
    partial void OnTSOBStatusChanging(System.Nullable<short> value);
    partial void OnTSOBStatusChanged();
    partial void OnTSOBManualCloseChanging(System.Nullable<short> value);
    partial void OnTSOBManualCloseChanged();
    partial void OnTSOBFlag1Changing(System.Nullable<short> value);
    partial void OnTSOBFlag1Changed();
    partial void OnTSOBFlag2Changing(System.Nullable<short> value);
    partial void OnTSOBFlag2Changed();
    partial void OnTSOBFlag3Changing(System.Nullable<System.DateTime> value);
    partial void OnTSOBFlag3Changed();
    partial void OnTSOBPremiumCostChanging(System.Nullable<decimal> value);
    partial void OnTSOBPremiumCostChanged();
    partial void OnTSOBTotalInv2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalInv2Changed();
    partial void OnTSOBTotalInv3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalInv3Changed();
    partial void OnTSOBTotalInvChanging(System.Nullable<double> value);
    partial void OnTSOBTotalInvChanged();
    partial void OnTSOBTotalMDSChanging(System.Nullable<double> value);
    partial void OnTSOBTotalMDSChanged();
    partial void OnTSOBTotalMDS2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalMDS2Changed();
    partial void OnTSOBTotalMDS3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalMDS3Changed();
    partial void OnTSOBTARWCodeChanging(string value);
    partial void OnTSOBTARWCodeChanged();
    partial void OnTSOBTRCACodeChanging(string value);
    partial void OnTSOBTRCACodeChanged();
    partial void OnTSOBStockFlagChanging(System.Nullable<short> value);
    partial void OnTSOBStockFlagChanged();
    partial void OnTSOBMinimumOrderChanging(System.Nullable<double> value);
    partial void OnTSOBMinimumOrderChanged();
    partial void OnTSOBTotalInvArrChanging(System.Nullable<double> value);
    partial void OnTSOBTotalInvArrChanged();
    partial void OnTSOBTotalInvArr2Changing(System.Nullable<double> value);
    partial void OnTSOBTotalInvArr2Changed();
    partial void OnTSOBTotalInvArr3Changing(System.Nullable<double> value);
    partial void OnTSOBTotalInvArr3Changed();
    partial void OnTSOBBaseArrearsChanging(System.Nullable<double> value);
    partial void OnTSOBBaseArrearsChanged();
    partial void OnTSOBBaseInvArrChanging(System.Nullable<double> value);
    partial void OnTSOBBaseInvArrChanged();
    partial void OnTSOBBaseJobArrChanging(System.Nullable<double> value);
    partial void OnTSOBBaseJobArrChanged();
    partial void OnTSOBBaseMDSArrChanging(System.Nullable<double> value);
    partial void OnTSOBBaseMDSArrChanged();
    partial void OnTSOBWelfareRateChanging(string value);
    partial void OnTSOBWelfareRateChanged();
    partial void OnTSOBControlQtyChanging(System.Nullable<decimal> value);
    partial void OnTSOBControlQtyChanged();
    partial void OnTSOBKindOfPackChanging(string value);
    partial void OnTSOBKindOfPackChanged();
    partial void OnTSOBPcsPerCartonChanging(System.Nullable<double> value);
    partial void OnTSOBPcsPerCartonChanged();
    partial void OnTSOBTotalCartonChanging(System.Nullable<double> value);
    partial void OnTSOBTotalCartonChanged();
    partial void OnTSOBTLblCodeChanging(string value);
    partial void OnTSOBTLblCodeChanged();
    #endregion

        /// <summary>
        /// Used by application code and by a DataContext that materializes query results. When
        /// loading, the DataContext fills fields through their Storage names, so no setter, hook or
        /// notification fires for loaded values.
        /// </summary>
        public VS4TSOMB()
        {
            // Keeps the parent reference unloaded and unassigned, which leaves TSOBTSODNo writable
            // until the parent is set or loaded.
            this._VS4TSO = default(EntityRef<VS4TSO>);
            // Called last, so an implementation already sees the parent reference in its default
            // state.
            OnCreated();
        }

		/// <summary>
		/// First key column: NOT NULL and at most 30 characters. LINQ to SQL does not allow a
		/// member that defines identity to change on an entity it already tracks, so editing this
		/// value after the row is loaded fails at SubmitChanges.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTSODNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TSOBTSODNo
		{
			get
			{
				return this._TSOBTSODNo;
			}
			set
			{
				// String != compares contents, so assigning an equal string from another source is
				// a no-op with no hooks or notifications. Assigning null over null is also a
				// no-op.
				if ((this._TSOBTSODNo != value))
				{
					// Once the parent reference holds a value, the key must follow the parent and
					// a direct write throws. Example: after line.VS4TSO = a header with TSODNo
					// "A1", setting line.TSOBTSODNo = "B2" throws; assign line.VS4TSO to the other
					// header instead.
					if (this._VS4TSO.HasLoadedOrAssignedValue)
					{
						throw new System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException();
					}
					// The parent check comes before the hook and the notifications, so a rejected
					// write leaves no trace: no hook ran, no listener was told, and the field
					// keeps its old value.
					this.OnTSOBTSODNoChanging(value);
					// Raised before the write so the DataContext change tracker, which listens to
					// PropertyChanging, can capture the original values first. Writing before this
					// call could let the tracker record the new value as the original and miss the
					// update.
					this.SendPropertyChanging();
					this._TSOBTSODNo = value;
					// Unlike PropertyChanging, this event carries the property name, so bindings
					// can refresh just this member.
					this.SendPropertyChanged("TSOBTSODNo");
					this.OnTSOBTSODNoChanged();
				}
			}
		}
		
		/// <summary>
		/// Second key column, a non-nullable int. Its default 0 is a real value, so a new entity
		/// left unset gets 0, and a second unset line under the same TSOBTSODNo clashes on the key.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBLn", DbType="Int NOT NULL", IsPrimaryKey=true)]
		public int TSOBLn
		{
			get
			{
				return this._TSOBLn;
			}
			set
			{
				// Plain int comparison. There is no parent check here because this column takes no
				// part in the VS4TSO association.
				if ((this._TSOBLn != value))
				{
					this.OnTSOBLnChanging(value);
					this.SendPropertyChanging();
					this._TSOBLn = value;
					this.SendPropertyChanged("TSOBLn");
					this.OnTSOBLnChanged();
				}
			}
		}
		
		/// <summary>
		/// SmallInt maps to short?, with a range from -32768 to 32767. null and 0 count as
		/// different values, so setting 0 over null raises the full set of notifications.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBType", DbType="SmallInt")]
		public System.Nullable<short> TSOBType
		{
			get
			{
				return this._TSOBType;
			}
			set
			{
				// Lifted != on Nullable<short> is true when exactly one side is null or when both
				// sides hold different values. It is false when both sides are null.
				if ((this._TSOBType != value))
				{
					this.OnTSOBTypeChanging(value);
					this.SendPropertyChanging();
					this._TSOBType = value;
					this.SendPropertyChanged("TSOBType");
					this.OnTSOBTypeChanged();
				}
			}
		}
		
		/// <summary>
		/// Optional text of up to 30 characters. The setter neither trims nor checks length, so an
		/// over-long value is rejected only by the database when changes are submitted.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBJobCode", DbType="NVarChar(30)")]
		public string TSOBJobCode
		{
			get
			{
				return this._TSOBJobCode;
			}
			set
			{
				if ((this._TSOBJobCode != value))
				{
					this.OnTSOBJobCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBJobCode = value;
					this.SendPropertyChanged("TSOBJobCode");
					this.OnTSOBJobCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character column. An empty string and null are different values here, so
		/// switching between them counts as a change and is written to the row.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBGroupName", DbType="NVarChar(30)")]
		public string TSOBGroupName
		{
			get
			{
				return this._TSOBGroupName;
			}
			set
			{
				if ((this._TSOBGroupName != value))
				{
					this.OnTSOBGroupNameChanging(value);
					this.SendPropertyChanging();
					this._TSOBGroupName = value;
					this.SendPropertyChanged("TSOBGroupName");
					this.OnTSOBGroupNameChanged();
				}
			}
		}
		
		/// <summary>
		/// Allows 50 characters. A 51-character value passes the setter and fails only when it is
		/// sent to the server.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTOInCode", DbType="NVarChar(50)")]
		public string TSOBTOInCode
		{
			get
			{
				return this._TSOBTOInCode;
			}
			set
			{
				if ((this._TSOBTOInCode != value))
				{
					this.OnTSOBTOInCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTOInCode = value;
					this.SendPropertyChanged("TSOBTOInCode");
					this.OnTSOBTOInCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Another 50-character column, separate from TSOBPOSCode, which allows only 30. Values
		/// copied from here into that column can therefore be too long.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTPOSCode", DbType="NVarChar(50)")]
		public string TSOBTPOSCode
		{
			get
			{
				return this._TSOBTPOSCode;
			}
			set
			{
				if ((this._TSOBTPOSCode != value))
				{
					this.OnTSOBTPOSCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTPOSCode = value;
					this.SendPropertyChanged("TSOBTPOSCode");
					this.OnTSOBTPOSCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// The five TSOBCustom columns share one shape: nullable text of up to 30 characters, each
		/// with its own hook pair and notification name.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCustom1", DbType="NVarChar(30)")]
		public string TSOBCustom1
		{
			get
			{
				return this._TSOBCustom1;
			}
			set
			{
				if ((this._TSOBCustom1 != value))
				{
					this.OnTSOBCustom1Changing(value);
					this.SendPropertyChanging();
					this._TSOBCustom1 = value;
					this.SendPropertyChanged("TSOBCustom1");
					this.OnTSOBCustom1Changed();
				}
			}
		}
		
		/// <summary>
		/// The notification sends the exact text "TSOBCustom2". If the property is renamed, this
		/// string must change too, or bindings on the new name stop refreshing.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCustom2", DbType="NVarChar(30)")]
		public string TSOBCustom2
		{
			get
			{
				return this._TSOBCustom2;
			}
			set
			{
				if ((this._TSOBCustom2 != value))
				{
					this.OnTSOBCustom2Changing(value);
					this.SendPropertyChanging();
					this._TSOBCustom2 = value;
					this.SendPropertyChanged("TSOBCustom2");
					this.OnTSOBCustom2Changed();
				}
			}
		}
		
		/// <summary>
		/// The Storage value must match the field name exactly. If the field is renamed without
		/// updating the attribute, LINQ to SQL fails when it builds the mapping for this type.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCustom3", DbType="NVarChar(30)")]
		public string TSOBCustom3
		{
			get
			{
				return this._TSOBCustom3;
			}
			set
			{
				if ((this._TSOBCustom3 != value))
				{
					this.OnTSOBCustom3Changing(value);
					this.SendPropertyChanging();
					this._TSOBCustom3 = value;
					this.SendPropertyChanged("TSOBCustom3");
					this.OnTSOBCustom3Changed();
				}
			}
		}
		
		/// <summary>
		/// The DbType text is used when LINQ to SQL generates a schema and to describe the column.
		/// It adds no client-side check to the setter.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCustom4", DbType="NVarChar(30)")]
		public string TSOBCustom4
		{
			get
			{
				return this._TSOBCustom4;
			}
			set
			{
				if ((this._TSOBCustom4 != value))
				{
					this.OnTSOBCustom4Changing(value);
					this.SendPropertyChanging();
					this._TSOBCustom4 = value;
					this.SendPropertyChanged("TSOBCustom4");
					this.OnTSOBCustom4Changed();
				}
			}
		}
		
		/// <summary>
		/// The hook pair for this column takes string, matching the property type. An
		/// implementation with a different parameter type would not bind to these declarations.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCustom5", DbType="NVarChar(30)")]
		public string TSOBCustom5
		{
			get
			{
				return this._TSOBCustom5;
			}
			set
			{
				if ((this._TSOBCustom5 != value))
				{
					this.OnTSOBCustom5Changing(value);
					this.SendPropertyChanging();
					this._TSOBCustom5 = value;
					this.SendPropertyChanged("TSOBCustom5");
					this.OnTSOBCustom5Changed();
				}
			}
		}
		
		/// <summary>
		/// Wider free text of up to 255 characters, compared by content like the other string
		/// columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBShippingMark", DbType="NVarChar(255)")]
		public string TSOBShippingMark
		{
			get
			{
				return this._TSOBShippingMark;
			}
			set
			{
				if ((this._TSOBShippingMark != value))
				{
					this.OnTSOBShippingMarkChanging(value);
					this.SendPropertyChanging();
					this._TSOBShippingMark = value;
					this.SendPropertyChanged("TSOBShippingMark");
					this.OnTSOBShippingMarkChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable code column of up to 30 characters. It is independent of TSOBTPOSCode and
		/// TSOBPOSName, and no setter here copies values between them.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPOSCode", DbType="NVarChar(30)")]
		public string TSOBPOSCode
		{
			get
			{
				return this._TSOBPOSCode;
			}
			set
			{
				if ((this._TSOBPOSCode != value))
				{
					this.OnTSOBPOSCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBPOSCode = value;
					this.SendPropertyChanged("TSOBPOSCode");
					this.OnTSOBPOSCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// 30-character nullable text. Assigning the same content again raises nothing.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFactoryCode", DbType="NVarChar(30)")]
		public string TSOBFactoryCode
		{
			get
			{
				return this._TSOBFactoryCode;
			}
			set
			{
				if ((this._TSOBFactoryCode != value))
				{
					this.OnTSOBFactoryCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBFactoryCode = value;
					this.SendPropertyChanged("TSOBFactoryCode");
					this.OnTSOBFactoryCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Up to 255 characters. This class does not fill it from TSOBPOSCode or from any lookup.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPOSName", DbType="NVarChar(255)")]
		public string TSOBPOSName
		{
			get
			{
				return this._TSOBPOSName;
			}
			set
			{
				if ((this._TSOBPOSName != value))
				{
					this.OnTSOBPOSNameChanging(value);
					this.SendPropertyChanging();
					this._TSOBPOSName = value;
					this.SendPropertyChanged("TSOBPOSName");
					this.OnTSOBPOSNameChanged();
				}
			}
		}
		
		/// <summary>
		/// Up to 150 characters, narrower than TSOBPOSName at 255, so copying a long value from
		/// there can exceed this limit on submit.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBOLDPOSName", DbType="NVarChar(150)")]
		public string TSOBOLDPOSName
		{
			get
			{
				return this._TSOBOLDPOSName;
			}
			set
			{
				if ((this._TSOBOLDPOSName != value))
				{
					this.OnTSOBOLDPOSNameChanging(value);
					this.SendPropertyChanging();
					this._TSOBOLDPOSName = value;
					this.SendPropertyChanged("TSOBOLDPOSName");
					this.OnTSOBOLDPOSNameChanged();
				}
			}
		}
		
		/// <summary>
		/// Money maps to decimal?. SQL money keeps four decimal places, so a value of 1.23456 is
		/// stored as 1.2346 and reads back different from what was set.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCost", DbType="Money")]
		public System.Nullable<decimal> TSOBCost
		{
			get
			{
				return this._TSOBCost;
			}
			set
			{
				if ((this._TSOBCost != value))
				{
					this.OnTSOBCostChanging(value);
					this.SendPropertyChanging();
					this._TSOBCost = value;
					this.SendPropertyChanged("TSOBCost");
					this.OnTSOBCostChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column like TSOBCost. Equal decimal values with different scale, such as 5.0 and
		/// 5.00, compare as equal, so assigning one over the other is a no-op.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPrice", DbType="Money")]
		public System.Nullable<decimal> TSOBPrice
		{
			get
			{
				return this._TSOBPrice;
			}
			set
			{
				if ((this._TSOBPrice != value))
				{
					this.OnTSOBPriceChanging(value);
					this.SendPropertyChanging();
					this._TSOBPrice = value;
					this.SendPropertyChanged("TSOBPrice");
					this.OnTSOBPriceChanged();
				}
			}
		}
		
		/// <summary>
		/// Float maps to double?. Doubles are binary approximations: 0.1 + 0.2 gives
		/// 0.30000000000000004, which != treats as different from 0.3, so a recomputed value can
		/// raise a change even when the sums look equal.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPerQuantity", DbType="Float")]
		public System.Nullable<double> TSOBPerQuantity
		{
			get
			{
				return this._TSOBPerQuantity;
			}
			set
			{
				if ((this._TSOBPerQuantity != value))
				{
					this.OnTSOBPerQuantityChanging(value);
					this.SendPropertyChanging();
					this._TSOBPerQuantity = value;
					this.SendPropertyChanged("TSOBPerQuantity");
					this.OnTSOBPerQuantityChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double. NaN != NaN is true, so assigning NaN raises notifications on each
		/// assignment, even when the field already holds NaN.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBUnitFactor", DbType="Float")]
		public System.Nullable<double> TSOBUnitFactor
		{
			get
			{
				return this._TSOBUnitFactor;
			}
			set
			{
				if ((this._TSOBUnitFactor != value))
				{
					this.OnTSOBUnitFactorChanging(value);
					this.SendPropertyChanging();
					this._TSOBUnitFactor = value;
					this.SendPropertyChanged("TSOBUnitFactor");
					this.OnTSOBUnitFactorChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double that this class stores as given. It is not computed from TSOBQuantity,
		/// TSOBPerQuantity or TSOBUnitFactor.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBQuantityCalc", DbType="Float")]
		public System.Nullable<double> TSOBQuantityCalc
		{
			get
			{
				return this._TSOBQuantityCalc;
			}
			set
			{
				if ((this._TSOBQuantityCalc != value))
				{
					this.OnTSOBQuantityCalcChanging(value);
					this.SendPropertyChanging();
					this._TSOBQuantityCalc = value;
					this.SendPropertyChanged("TSOBQuantityCalc");
					this.OnTSOBQuantityCalcChanged();
				}
			}
		}
		
		/// <summary>
		/// SmallInt column held as short?. Assigning an int literal needs a cast, because int does
		/// not convert implicitly to short.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBUnitCalc", DbType="SmallInt")]
		public System.Nullable<short> TSOBUnitCalc
		{
			get
			{
				return this._TSOBUnitCalc;
			}
			set
			{
				if ((this._TSOBUnitCalc != value))
				{
					this.OnTSOBUnitCalcChanging(value);
					this.SendPropertyChanging();
					this._TSOBUnitCalc = value;
					this.SendPropertyChanged("TSOBUnitCalc");
					this.OnTSOBUnitCalcChanged();
				}
			}
		}
		
		/// <summary>
		/// Text of up to 30 characters, not a boolean. Callers compare strings, and null and empty
		/// are distinct.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBAcceptError", DbType="NVarChar(30)")]
		public string TSOBAcceptError
		{
			get
			{
				return this._TSOBAcceptError;
			}
			set
			{
				if ((this._TSOBAcceptError != value))
				{
					this.OnTSOBAcceptErrorChanging(value);
					this.SendPropertyChanging();
					this._TSOBAcceptError = value;
					this.SendPropertyChanged("TSOBAcceptError");
					this.OnTSOBAcceptErrorChanged();
				}
			}
		}
		
		/// <summary>
		/// Free text of up to 255 characters held beside the numeric TSOBQuantity. The two are
		/// independent, and this class neither parses one nor updates the other.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBQuantityText", DbType="NVarChar(255)")]
		public string TSOBQuantityText
		{
			get
			{
				return this._TSOBQuantityText;
			}
			set
			{
				if ((this._TSOBQuantityText != value))
				{
					this.OnTSOBQuantityTextChanging(value);
					this.SendPropertyChanging();
					this._TSOBQuantityText = value;
					this.SendPropertyChanged("TSOBQuantityText");
					this.OnTSOBQuantityTextChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double. A loaded NULL stays null, so arithmetic on it yields null unless the
		/// caller supplies a default.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBQuantity", DbType="Float")]
		public System.Nullable<double> TSOBQuantity
		{
			get
			{
				return this._TSOBQuantity;
			}
			set
			{
				if ((this._TSOBQuantity != value))
				{
					this.OnTSOBQuantityChanging(value);
					this.SendPropertyChanging();
					this._TSOBQuantity = value;
					this.SendPropertyChanged("TSOBQuantity");
					this.OnTSOBQuantityChanged();
				}
			}
		}
		
		/// <summary>
		/// Unit code of up to 50 characters, stored as given with no lookup or check.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTUntCode", DbType="NVarChar(50)")]
		public string TSOBTUntCode
		{
			get
			{
				return this._TSOBTUntCode;
			}
			set
			{
				if ((this._TSOBTUntCode != value))
				{
					this.OnTSOBTUntCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTUntCode = value;
					this.SendPropertyChanged("TSOBTUntCode");
					this.OnTSOBTUntCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Second numbered quantity, a nullable double independent of TSOBQuantity.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBQuantity2", DbType="Float")]
		public System.Nullable<double> TSOBQuantity2
		{
			get
			{
				return this._TSOBQuantity2;
			}
			set
			{
				if ((this._TSOBQuantity2 != value))
				{
					this.OnTSOBQuantity2Changing(value);
					this.SendPropertyChanging();
					this._TSOBQuantity2 = value;
					this.SendPropertyChanged("TSOBQuantity2");
					this.OnTSOBQuantity2Changed();
				}
			}
		}
		
		/// <summary>
		/// Pairs by name with TSOBQuantity2, but nothing in this class keeps the quantity and its
		/// code consistent. A quantity can be stored with a null code and the other way round.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTUntCode2", DbType="NVarChar(50)")]
		public string TSOBTUntCode2
		{
			get
			{
				return this._TSOBTUntCode2;
			}
			set
			{
				if ((this._TSOBTUntCode2 != value))
				{
					this.OnTSOBTUntCode2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTUntCode2 = value;
					this.SendPropertyChanged("TSOBTUntCode2");
					this.OnTSOBTUntCode2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third numbered quantity, a nullable double with the same change rules as the first two.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBQuantity3", DbType="Float")]
		public System.Nullable<double> TSOBQuantity3
		{
			get
			{
				return this._TSOBQuantity3;
			}
			set
			{
				if ((this._TSOBQuantity3 != value))
				{
					this.OnTSOBQuantity3Changing(value);
					this.SendPropertyChanging();
					this._TSOBQuantity3 = value;
					this.SendPropertyChanged("TSOBQuantity3");
					this.OnTSOBQuantity3Changed();
				}
			}
		}
		
		/// <summary>
		/// Unit code of up to 50 characters that goes with the third quantity by name only.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTUntCode3", DbType="NVarChar(50)")]
		public string TSOBTUntCode3
		{
			get
			{
				return this._TSOBTUntCode3;
			}
			set
			{
				if ((this._TSOBTUntCode3 != value))
				{
					this.OnTSOBTUntCode3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTUntCode3 = value;
					this.SendPropertyChanged("TSOBTUntCode3");
					this.OnTSOBTUntCode3Changed();
				}
			}
		}
		
		/// <summary>
		/// Stored as double although TSOBCost is decimal. C# has no implicit conversion between
		/// decimal and double, so arithmetic mixing the two needs an explicit cast.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBCostAmount", DbType="Float")]
		public System.Nullable<double> TSOBCostAmount
		{
			get
			{
				return this._TSOBCostAmount;
			}
			set
			{
				if ((this._TSOBCostAmount != value))
				{
					this.OnTSOBCostAmountChanging(value);
					this.SendPropertyChanging();
					this._TSOBCostAmount = value;
					this.SendPropertyChanged("TSOBCostAmount");
					this.OnTSOBCostAmountChanged();
				}
			}
		}
		
		/// <summary>
		/// Float column. It is not derived from price and quantity here; the caller's value is
		/// saved as is.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBAmount", DbType="Float")]
		public System.Nullable<double> TSOBAmount
		{
			get
			{
				return this._TSOBAmount;
			}
			set
			{
				if ((this._TSOBAmount != value))
				{
					this.OnTSOBAmountChanging(value);
					this.SendPropertyChanging();
					this._TSOBAmount = value;
					this.SendPropertyChanged("TSOBAmount");
					this.OnTSOBAmountChanged();
				}
			}
		}
		
		/// <summary>
		/// Text of up to 30 characters, kept separate from the numeric TSOBDiscountTotal. This
		/// class does not parse it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBDiscountText", DbType="NVarChar(30)")]
		public string TSOBDiscountText
		{
			get
			{
				return this._TSOBDiscountText;
			}
			set
			{
				if ((this._TSOBDiscountText != value))
				{
					this.OnTSOBDiscountTextChanging(value);
					this.SendPropertyChanging();
					this._TSOBDiscountText = value;
					this.SendPropertyChanged("TSOBDiscountText");
					this.OnTSOBDiscountTextChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column with four decimal places on the server. Rounding happens at save time, not
		/// in the setter.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBDiscountTotal", DbType="Money")]
		public System.Nullable<decimal> TSOBDiscountTotal
		{
			get
			{
				return this._TSOBDiscountTotal;
			}
			set
			{
				if ((this._TSOBDiscountTotal != value))
				{
					this.OnTSOBDiscountTotalChanging(value);
					this.SendPropertyChanging();
					this._TSOBDiscountTotal = value;
					this.SendPropertyChanged("TSOBDiscountTotal");
					this.OnTSOBDiscountTotalChanged();
				}
			}
		}
		
		/// <summary>
		/// Not computed here from TSOBAmount and TSOBDiscountTotal. Whatever the caller stores is
		/// saved, and TSOBAmount is a double while this is a decimal.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBNetAmount", DbType="Money")]
		public System.Nullable<decimal> TSOBNetAmount
		{
			get
			{
				return this._TSOBNetAmount;
			}
			set
			{
				if ((this._TSOBNetAmount != value))
				{
					this.OnTSOBNetAmountChanging(value);
					this.SendPropertyChanging();
					this._TSOBNetAmount = value;
					this.SendPropertyChanged("TSOBNetAmount");
					this.OnTSOBNetAmountChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable short stored as a plain number. This class gives its values no meaning and does
		/// no range check beyond the short type.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTaxType", DbType="SmallInt")]
		public System.Nullable<short> TSOBTaxType
		{
			get
			{
				return this._TSOBTaxType;
			}
			set
			{
				if ((this._TSOBTaxType != value))
				{
					this.OnTSOBTaxTypeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTaxType = value;
					this.SendPropertyChanged("TSOBTaxType");
					this.OnTSOBTaxTypeChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column. null means unknown rather than zero, and the setter keeps that difference.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTaxBase", DbType="Money")]
		public System.Nullable<decimal> TSOBTaxBase
		{
			get
			{
				return this._TSOBTaxBase;
			}
			set
			{
				if ((this._TSOBTaxBase != value))
				{
					this.OnTSOBTaxBaseChanging(value);
					this.SendPropertyChanging();
					this._TSOBTaxBase = value;
					this.SendPropertyChanged("TSOBTaxBase");
					this.OnTSOBTaxBaseChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column that is independent of TSOBTaxBase; neither setter touches the other.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBWTAXBase", DbType="Money")]
		public System.Nullable<decimal> TSOBWTAXBase
		{
			get
			{
				return this._TSOBWTAXBase;
			}
			set
			{
				if ((this._TSOBWTAXBase != value))
				{
					this.OnTSOBWTAXBaseChanging(value);
					this.SendPropertyChanging();
					this._TSOBWTAXBase = value;
					this.SendPropertyChanged("TSOBWTAXBase");
					this.OnTSOBWTAXBaseChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column that this class does not compute from TSOBTaxBase or TSOBTaxType.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBAmountVAT", DbType="Money")]
		public System.Nullable<decimal> TSOBAmountVAT
		{
			get
			{
				return this._TSOBAmountVAT;
			}
			set
			{
				if ((this._TSOBAmountVAT != value))
				{
					this.OnTSOBAmountVATChanging(value);
					this.SendPropertyChanging();
					this._TSOBAmountVAT = value;
					this.SendPropertyChanged("TSOBAmountVAT");
					this.OnTSOBAmountVATChanged();
				}
			}
		}
		
		/// <summary>
		/// Money column that is not derived from TSOBWTAXBase here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBAmountWTAX", DbType="Money")]
		public System.Nullable<decimal> TSOBAmountWTAX
		{
			get
			{
				return this._TSOBAmountWTAX;
			}
			set
			{
				if ((this._TSOBAmountWTAX != value))
				{
					this.OnTSOBAmountWTAXChanging(value);
					this.SendPropertyChanging();
					this._TSOBAmountWTAX = value;
					this.SendPropertyChanged("TSOBAmountWTAX");
					this.OnTSOBAmountWTAXChanged();
				}
			}
		}
		
		/// <summary>
		/// Short text of up to 15 characters, one of the narrowest string columns in this class.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPromotionType", DbType="NVarChar(15)")]
		public string TSOBPromotionType
		{
			get
			{
				return this._TSOBPromotionType;
			}
			set
			{
				if ((this._TSOBPromotionType != value))
				{
					this.OnTSOBPromotionTypeChanging(value);
					this.SendPropertyChanging();
					this._TSOBPromotionType = value;
					this.SendPropertyChanged("TSOBPromotionType");
					this.OnTSOBPromotionTypeChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character code stored as given.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFreeCode", DbType="NVarChar(30)")]
		public string TSOBFreeCode
		{
			get
			{
				return this._TSOBFreeCode;
			}
			set
			{
				if ((this._TSOBFreeCode != value))
				{
					this.OnTSOBFreeCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBFreeCode = value;
					this.SendPropertyChanged("TSOBFreeCode");
					this.OnTSOBFreeCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Despite its name, this is a nullable double, not a bool. Code testing it must compare
		/// numbers, and null is a third state beside 0 and any other value.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBIsPremium", DbType="Float")]
		public System.Nullable<double> TSOBIsPremium
		{
			get
			{
				return this._TSOBIsPremium;
			}
			set
			{
				if ((this._TSOBIsPremium != value))
				{
					this.OnTSOBIsPremiumChanging(value);
					this.SendPropertyChanging();
					this._TSOBIsPremium = value;
					this.SendPropertyChanged("TSOBIsPremium");
					this.OnTSOBIsPremiumChanged();
				}
			}
		}
		
		/// <summary>
		/// Free text of up to 255 characters. Whitespace differences count as changes because the
		/// comparison is by exact content.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBDescription", DbType="NVarChar(255)")]
		public string TSOBDescription
		{
			get
			{
				return this._TSOBDescription;
			}
			set
			{
				if ((this._TSOBDescription != value))
				{
					this.OnTSOBDescriptionChanging(value);
					this.SendPropertyChanging();
					this._TSOBDescription = value;
					this.SendPropertyChanged("TSOBDescription");
					this.OnTSOBDescriptionChanged();
				}
			}
		}
		
		/// <summary>
		/// SQL datetime cannot hold default(DateTime), so an unset non-null value fails on submit;
		/// use null instead. Stored times round to steps of roughly three milliseconds, so a
		/// read-back value can differ slightly.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBUseDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSOBUseDate
		{
			get
			{
				return this._TSOBUseDate;
			}
			set
			{
				if ((this._TSOBUseDate != value))
				{
					this.OnTSOBUseDateChanging(value);
					this.SendPropertyChanging();
					this._TSOBUseDate = value;
					this.SendPropertyChanged("TSOBUseDate");
					this.OnTSOBUseDateChanged();
				}
			}
		}
		
		/// <summary>
		/// Text of up to 30 characters. No association is declared on this column, so LINQ to SQL
		/// loads nothing through it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBSourceNo", DbType="NVarChar(30)")]
		public string TSOBSourceNo
		{
			get
			{
				return this._TSOBSourceNo;
			}
			set
			{
				if ((this._TSOBSourceNo != value))
				{
					this.OnTSOBSourceNoChanging(value);
					this.SendPropertyChanging();
					this._TSOBSourceNo = value;
					this.SendPropertyChanged("TSOBSourceNo");
					this.OnTSOBSourceNoChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable int that goes with TSOBSourceNo by name. Because no association is declared,
		/// nothing here checks that the pair matches any other row.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBSourceLn", DbType="Int")]
		public System.Nullable<int> TSOBSourceLn
		{
			get
			{
				return this._TSOBSourceLn;
			}
			set
			{
				if ((this._TSOBSourceLn != value))
				{
					this.OnTSOBSourceLnChanging(value);
					this.SendPropertyChanging();
					this._TSOBSourceLn = value;
					this.SendPropertyChanged("TSOBSourceLn");
					this.OnTSOBSourceLnChanged();
				}
			}
		}
		
		/// <summary>
		/// Up to 100 characters, wider than most code columns here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTIvoNo", DbType="NVarChar(100)")]
		public string TSOBTIvoNo
		{
			get
			{
				return this._TSOBTIvoNo;
			}
			set
			{
				if ((this._TSOBTIvoNo != value))
				{
					this.OnTSOBTIvoNoChanging(value);
					this.SendPropertyChanging();
					this._TSOBTIvoNo = value;
					this.SendPropertyChanged("TSOBTIvoNo");
					this.OnTSOBTIvoNoChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double that the caller sets. The class adds no accumulation logic; each
		/// assignment replaces the previous value.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalDelivery", DbType="Float")]
		public System.Nullable<double> TSOBTotalDelivery
		{
			get
			{
				return this._TSOBTotalDelivery;
			}
			set
			{
				if ((this._TSOBTotalDelivery != value))
				{
					this.OnTSOBTotalDeliveryChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalDelivery = value;
					this.SendPropertyChanged("TSOBTotalDelivery");
					this.OnTSOBTotalDeliveryChanged();
				}
			}
		}
		
		/// <summary>
		/// Second of three parallel delivery totals. Each has its own field and notification, so
		/// updating one does not refresh the others.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalDelivery2", DbType="Float")]
		public System.Nullable<double> TSOBTotalDelivery2
		{
			get
			{
				return this._TSOBTotalDelivery2;
			}
			set
			{
				if ((this._TSOBTotalDelivery2 != value))
				{
					this.OnTSOBTotalDelivery2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalDelivery2 = value;
					this.SendPropertyChanged("TSOBTotalDelivery2");
					this.OnTSOBTotalDelivery2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third delivery total. It is independent of the first two, and the class does not check
		/// that they are consistent.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalDelivery3", DbType="Float")]
		public System.Nullable<double> TSOBTotalDelivery3
		{
			get
			{
				return this._TSOBTotalDelivery3;
			}
			set
			{
				if ((this._TSOBTotalDelivery3 != value))
				{
					this.OnTSOBTotalDelivery3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalDelivery3 = value;
					this.SendPropertyChanged("TSOBTotalDelivery3");
					this.OnTSOBTotalDelivery3Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable double, replaced on each assignment and not computed from any other column.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalArrear", DbType="Float")]
		public System.Nullable<double> TSOBTotalArrear
		{
			get
			{
				return this._TSOBTotalArrear;
			}
			set
			{
				if ((this._TSOBTotalArrear != value))
				{
					this.OnTSOBTotalArrearChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalArrear = value;
					this.SendPropertyChanged("TSOBTotalArrear");
					this.OnTSOBTotalArrearChanged();
				}
			}
		}
		
		/// <summary>
		/// Second arrear total. Like the other numbered columns, it changes alone and raises only
		/// its own name.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalArrear2", DbType="Float")]
		public System.Nullable<double> TSOBTotalArrear2
		{
			get
			{
				return this._TSOBTotalArrear2;
			}
			set
			{
				if ((this._TSOBTotalArrear2 != value))
				{
					this.OnTSOBTotalArrear2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalArrear2 = value;
					this.SendPropertyChanged("TSOBTotalArrear2");
					this.OnTSOBTotalArrear2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third arrear total with the same double comparison rules: values that differ only by
		/// rounding still count as changes.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalArrear3", DbType="Float")]
		public System.Nullable<double> TSOBTotalArrear3
		{
			get
			{
				return this._TSOBTotalArrear3;
			}
			set
			{
				if ((this._TSOBTotalArrear3 != value))
				{
					this.OnTSOBTotalArrear3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalArrear3 = value;
					this.SendPropertyChanged("TSOBTotalArrear3");
					this.OnTSOBTotalArrear3Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable double with no link in this class to TSOBJobCode or TSOBJobRequest.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJob", DbType="Float")]
		public System.Nullable<double> TSOBTotalJob
		{
			get
			{
				return this._TSOBTotalJob;
			}
			set
			{
				if ((this._TSOBTotalJob != value))
				{
					this.OnTSOBTotalJobChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalJob = value;
					this.SendPropertyChanged("TSOBTotalJob");
					this.OnTSOBTotalJobChanged();
				}
			}
		}
		
		/// <summary>
		/// Second job total, a separate nullable double.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJob2", DbType="Float")]
		public System.Nullable<double> TSOBTotalJob2
		{
			get
			{
				return this._TSOBTotalJob2;
			}
			set
			{
				if ((this._TSOBTotalJob2 != value))
				{
					this.OnTSOBTotalJob2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalJob2 = value;
					this.SendPropertyChanged("TSOBTotalJob2");
					this.OnTSOBTotalJob2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third job total, a separate nullable double.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJob3", DbType="Float")]
		public System.Nullable<double> TSOBTotalJob3
		{
			get
			{
				return this._TSOBTotalJob3;
			}
			set
			{
				if ((this._TSOBTotalJob3 != value))
				{
					this.OnTSOBTotalJob3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalJob3 = value;
					this.SendPropertyChanged("TSOBTotalJob3");
					this.OnTSOBTotalJob3Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable double that is not derived from TSOBTotalJob or TSOBBaseJobArr here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJobArr", DbType="Float")]
		public System.Nullable<double> TSOBTotalJobArr
		{
			get
			{
				return this._TSOBTotalJobArr;
			}
			set
			{
				if ((this._TSOBTotalJobArr != value))
				{
					this.OnTSOBTotalJobArrChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalJobArr = value;
					this.SendPropertyChanged("TSOBTotalJobArr");
					this.OnTSOBTotalJobArrChanged();
				}
			}
		}
		
		/// <summary>
		/// Second value in the TotalJobArr group, stored independently of the others.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJobArr2", DbType="Float")]
		public System.Nullable<double> TSOBTotalJobArr2
		{
			get
			{
				return this._TSOBTotalJobArr2;
			}
			set
			{
				if ((this._TSOBTotalJobArr2 != value))
				{
					this.OnTSOBTotalJobArr2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalJobArr2 = value;
					this.SendPropertyChanged("TSOBTotalJobArr2");
					this.OnTSOBTotalJobArr2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third value in the TotalJobArr group, stored independently of the others.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalJobArr3", DbType="Float")]
		public System.Nullable<double> TSOBTotalJobArr3
		{
			get
			{
				return this._TSOBTotalJobArr3;
			}
			set
			{
				if ((this._TSOBTotalJobArr3 != value))
				{
					this.OnTSOBTotalJobArr3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalJobArr3 = value;
					this.SendPropertyChanged("TSOBTotalJobArr3");
					this.OnTSOBTotalJobArr3Changed();
				}
			}
		}
		
		/// <summary>
		/// SmallInt column held as short?. Values above 32767 cannot be assigned without overflow
		/// in a checked cast.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBDayProcess", DbType="SmallInt")]
		public System.Nullable<short> TSOBDayProcess
		{
			get
			{
				return this._TSOBDayProcess;
			}
			set
			{
				if ((this._TSOBDayProcess != value))
				{
					this.OnTSOBDayProcessChanging(value);
					this.SendPropertyChanging();
					this._TSOBDayProcess = value;
					this.SendPropertyChanged("TSOBDayProcess");
					this.OnTSOBDayProcessChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character code, stored without lookup.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTLctCode", DbType="NVarChar(30)")]
		public string TSOBTLctCode
		{
			get
			{
				return this._TSOBTLctCode;
			}
			set
			{
				if ((this._TSOBTLctCode != value))
				{
					this.OnTSOBTLctCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTLctCode = value;
					this.SendPropertyChanged("TSOBTLctCode");
					this.OnTSOBTLctCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double. Its name is used as it stands; the setter follows the common column
		/// pattern.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFG", DbType="Float")]
		public System.Nullable<double> TSOBFG
		{
			get
			{
				return this._TSOBFG;
			}
			set
			{
				if ((this._TSOBFG != value))
				{
					this.OnTSOBFGChanging(value);
					this.SendPropertyChanging();
					this._TSOBFG = value;
					this.SendPropertyChanged("TSOBFG");
					this.OnTSOBFGChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double that is independent of TSOBRequestDate.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBJobRequest", DbType="Float")]
		public System.Nullable<double> TSOBJobRequest
		{
			get
			{
				return this._TSOBJobRequest;
			}
			set
			{
				if ((this._TSOBJobRequest != value))
				{
					this.OnTSOBJobRequestChanging(value);
					this.SendPropertyChanging();
					this._TSOBJobRequest = value;
					this.SendPropertyChanged("TSOBJobRequest");
					this.OnTSOBJobRequestChanged();
				}
			}
		}
		
		/// <summary>
		/// datetime column. null is the way to leave it empty, because default(DateTime) is outside
		/// SQL datetime's range.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBRequestDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSOBRequestDate
		{
			get
			{
				return this._TSOBRequestDate;
			}
			set
			{
				if ((this._TSOBRequestDate != value))
				{
					this.OnTSOBRequestDateChanging(value);
					this.SendPropertyChanging();
					this._TSOBRequestDate = value;
					this.SendPropertyChanged("TSOBRequestDate");
					this.OnTSOBRequestDateChanged();
				}
			}
		}
		
		/// <summary>
		/// datetime column that is independent of TSOBRequestDate. No ordering between the two
		/// dates is enforced here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBReadyDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSOBReadyDate
		{
			get
			{
				return this._TSOBReadyDate;
			}
			set
			{
				if ((this._TSOBReadyDate != value))
				{
					this.OnTSOBReadyDateChanging(value);
					this.SendPropertyChanging();
					this._TSOBReadyDate = value;
					this.SendPropertyChanged("TSOBReadyDate");
					this.OnTSOBReadyDateChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable short. This class gives it no state machine; any short or null can be assigned
		/// in any order.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBStatus", DbType="SmallInt")]
		public System.Nullable<short> TSOBStatus
		{
			get
			{
				return this._TSOBStatus;
			}
			set
			{
				if ((this._TSOBStatus != value))
				{
					this.OnTSOBStatusChanging(value);
					this.SendPropertyChanging();
					this._TSOBStatus = value;
					this.SendPropertyChanged("TSOBStatus");
					this.OnTSOBStatusChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable short held separately from TSOBStatus. Setting one does not alter the other.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBManualClose", DbType="SmallInt")]
		public System.Nullable<short> TSOBManualClose
		{
			get
			{
				return this._TSOBManualClose;
			}
			set
			{
				if ((this._TSOBManualClose != value))
				{
					this.OnTSOBManualCloseChanging(value);
					this.SendPropertyChanging();
					this._TSOBManualClose = value;
					this.SendPropertyChanged("TSOBManualClose");
					this.OnTSOBManualCloseChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable short. The setter treats it as a number, not a bit set.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFlag1", DbType="SmallInt")]
		public System.Nullable<short> TSOBFlag1
		{
			get
			{
				return this._TSOBFlag1;
			}
			set
			{
				if ((this._TSOBFlag1 != value))
				{
					this.OnTSOBFlag1Changing(value);
					this.SendPropertyChanging();
					this._TSOBFlag1 = value;
					this.SendPropertyChanged("TSOBFlag1");
					this.OnTSOBFlag1Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable short with the same rules as TSOBFlag1.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFlag2", DbType="SmallInt")]
		public System.Nullable<short> TSOBFlag2
		{
			get
			{
				return this._TSOBFlag2;
			}
			set
			{
				if ((this._TSOBFlag2 != value))
				{
					this.OnTSOBFlag2Changing(value);
					this.SendPropertyChanging();
					this._TSOBFlag2 = value;
					this.SendPropertyChanged("TSOBFlag2");
					this.OnTSOBFlag2Changed();
				}
			}
		}
		
		/// <summary>
		/// Despite the Flag name, this column is a datetime, so it follows the datetime range and
		/// rounding rules, not those of the short flag columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TSOBFlag3
		{
			get
			{
				return this._TSOBFlag3;
			}
			set
			{
				if ((this._TSOBFlag3 != value))
				{
					this.OnTSOBFlag3Changing(value);
					this.SendPropertyChanging();
					this._TSOBFlag3 = value;
					this.SendPropertyChanged("TSOBFlag3");
					this.OnTSOBFlag3Changed();
				}
			}
		}
		
		/// <summary>
		/// Money column that is separate from TSOBIsPremium and TSOBCost, and not computed from
		/// them.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPremiumCost", DbType="Money")]
		public System.Nullable<decimal> TSOBPremiumCost
		{
			get
			{
				return this._TSOBPremiumCost;
			}
			set
			{
				if ((this._TSOBPremiumCost != value))
				{
					this.OnTSOBPremiumCostChanging(value);
					this.SendPropertyChanging();
					this._TSOBPremiumCost = value;
					this.SendPropertyChanged("TSOBPremiumCost");
					this.OnTSOBPremiumCostChanged();
				}
			}
		}
		
		/// <summary>
		/// Declared before TSOBTotalInv, but LINQ to SQL maps columns by name, not by order in the
		/// class, so this order has no effect on loading or saving.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInv2", DbType="Float")]
		public System.Nullable<double> TSOBTotalInv2
		{
			get
			{
				return this._TSOBTotalInv2;
			}
			set
			{
				if ((this._TSOBTotalInv2 != value))
				{
					this.OnTSOBTotalInv2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalInv2 = value;
					this.SendPropertyChanged("TSOBTotalInv2");
					this.OnTSOBTotalInv2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third invoice total, a separate nullable double.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInv3", DbType="Float")]
		public System.Nullable<double> TSOBTotalInv3
		{
			get
			{
				return this._TSOBTotalInv3;
			}
			set
			{
				if ((this._TSOBTotalInv3 != value))
				{
					this.OnTSOBTotalInv3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalInv3 = value;
					this.SendPropertyChanged("TSOBTotalInv3");
					this.OnTSOBTotalInv3Changed();
				}
			}
		}
		
		/// <summary>
		/// First invoice total, a nullable double with no link to the numbered variants.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInv", DbType="Float")]
		public System.Nullable<double> TSOBTotalInv
		{
			get
			{
				return this._TSOBTotalInv;
			}
			set
			{
				if ((this._TSOBTotalInv != value))
				{
					this.OnTSOBTotalInvChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalInv = value;
					this.SendPropertyChanged("TSOBTotalInv");
					this.OnTSOBTotalInvChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double, stored as given.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalMDS", DbType="Float")]
		public System.Nullable<double> TSOBTotalMDS
		{
			get
			{
				return this._TSOBTotalMDS;
			}
			set
			{
				if ((this._TSOBTotalMDS != value))
				{
					this.OnTSOBTotalMDSChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalMDS = value;
					this.SendPropertyChanged("TSOBTotalMDS");
					this.OnTSOBTotalMDSChanged();
				}
			}
		}
		
		/// <summary>
		/// Second value in the MDS group, stored independently.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalMDS2", DbType="Float")]
		public System.Nullable<double> TSOBTotalMDS2
		{
			get
			{
				return this._TSOBTotalMDS2;
			}
			set
			{
				if ((this._TSOBTotalMDS2 != value))
				{
					this.OnTSOBTotalMDS2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalMDS2 = value;
					this.SendPropertyChanged("TSOBTotalMDS2");
					this.OnTSOBTotalMDS2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third value in the MDS group, stored independently.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalMDS3", DbType="Float")]
		public System.Nullable<double> TSOBTotalMDS3
		{
			get
			{
				return this._TSOBTotalMDS3;
			}
			set
			{
				if ((this._TSOBTotalMDS3 != value))
				{
					this.OnTSOBTotalMDS3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalMDS3 = value;
					this.SendPropertyChanged("TSOBTotalMDS3");
					this.OnTSOBTotalMDS3Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character code. No association is declared on it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTARWCode", DbType="NVarChar(30)")]
		public string TSOBTARWCode
		{
			get
			{
				return this._TSOBTARWCode;
			}
			set
			{
				if ((this._TSOBTARWCode != value))
				{
					this.OnTSOBTARWCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTARWCode = value;
					this.SendPropertyChanged("TSOBTARWCode");
					this.OnTSOBTARWCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character code. No association is declared on it either.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTRCACode", DbType="NVarChar(30)")]
		public string TSOBTRCACode
		{
			get
			{
				return this._TSOBTRCACode;
			}
			set
			{
				if ((this._TSOBTRCACode != value))
				{
					this.OnTSOBTRCACodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTRCACode = value;
					this.SendPropertyChanged("TSOBTRCACode");
					this.OnTSOBTRCACodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable short held as a number, not a bool. null, 0 and other values are all distinct.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBStockFlag", DbType="SmallInt")]
		public System.Nullable<short> TSOBStockFlag
		{
			get
			{
				return this._TSOBStockFlag;
			}
			set
			{
				if ((this._TSOBStockFlag != value))
				{
					this.OnTSOBStockFlagChanging(value);
					this.SendPropertyChanging();
					this._TSOBStockFlag = value;
					this.SendPropertyChanged("TSOBStockFlag");
					this.OnTSOBStockFlagChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double. The setter does not compare it with any quantity column.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBMinimumOrder", DbType="Float")]
		public System.Nullable<double> TSOBMinimumOrder
		{
			get
			{
				return this._TSOBMinimumOrder;
			}
			set
			{
				if ((this._TSOBMinimumOrder != value))
				{
					this.OnTSOBMinimumOrderChanging(value);
					this.SendPropertyChanging();
					this._TSOBMinimumOrder = value;
					this.SendPropertyChanged("TSOBMinimumOrder");
					this.OnTSOBMinimumOrderChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double that is not derived from TSOBTotalInv here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInvArr", DbType="Float")]
		public System.Nullable<double> TSOBTotalInvArr
		{
			get
			{
				return this._TSOBTotalInvArr;
			}
			set
			{
				if ((this._TSOBTotalInvArr != value))
				{
					this.OnTSOBTotalInvArrChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalInvArr = value;
					this.SendPropertyChanged("TSOBTotalInvArr");
					this.OnTSOBTotalInvArrChanged();
				}
			}
		}
		
		/// <summary>
		/// Second value in the TotalInvArr group, stored independently.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInvArr2", DbType="Float")]
		public System.Nullable<double> TSOBTotalInvArr2
		{
			get
			{
				return this._TSOBTotalInvArr2;
			}
			set
			{
				if ((this._TSOBTotalInvArr2 != value))
				{
					this.OnTSOBTotalInvArr2Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalInvArr2 = value;
					this.SendPropertyChanged("TSOBTotalInvArr2");
					this.OnTSOBTotalInvArr2Changed();
				}
			}
		}
		
		/// <summary>
		/// Third value in the TotalInvArr group, stored independently.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalInvArr3", DbType="Float")]
		public System.Nullable<double> TSOBTotalInvArr3
		{
			get
			{
				return this._TSOBTotalInvArr3;
			}
			set
			{
				if ((this._TSOBTotalInvArr3 != value))
				{
					this.OnTSOBTotalInvArr3Changing(value);
					this.SendPropertyChanging();
					this._TSOBTotalInvArr3 = value;
					this.SendPropertyChanged("TSOBTotalInvArr3");
					this.OnTSOBTotalInvArr3Changed();
				}
			}
		}
		
		/// <summary>
		/// Nullable double, replaced on each assignment.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBBaseArrears", DbType="Float")]
		public System.Nullable<double> TSOBBaseArrears
		{
			get
			{
				return this._TSOBBaseArrears;
			}
			set
			{
				if ((this._TSOBBaseArrears != value))
				{
					this.OnTSOBBaseArrearsChanging(value);
					this.SendPropertyChanging();
					this._TSOBBaseArrears = value;
					this.SendPropertyChanged("TSOBBaseArrears");
					this.OnTSOBBaseArrearsChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double with no computed link to the TotalInvArr columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBBaseInvArr", DbType="Float")]
		public System.Nullable<double> TSOBBaseInvArr
		{
			get
			{
				return this._TSOBBaseInvArr;
			}
			set
			{
				if ((this._TSOBBaseInvArr != value))
				{
					this.OnTSOBBaseInvArrChanging(value);
					this.SendPropertyChanging();
					this._TSOBBaseInvArr = value;
					this.SendPropertyChanged("TSOBBaseInvArr");
					this.OnTSOBBaseInvArrChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double with no computed link to the TotalJobArr columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBBaseJobArr", DbType="Float")]
		public System.Nullable<double> TSOBBaseJobArr
		{
			get
			{
				return this._TSOBBaseJobArr;
			}
			set
			{
				if ((this._TSOBBaseJobArr != value))
				{
					this.OnTSOBBaseJobArrChanging(value);
					this.SendPropertyChanging();
					this._TSOBBaseJobArr = value;
					this.SendPropertyChanged("TSOBBaseJobArr");
					this.OnTSOBBaseJobArrChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double with no computed link to the MDS totals.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBBaseMDSArr", DbType="Float")]
		public System.Nullable<double> TSOBBaseMDSArr
		{
			get
			{
				return this._TSOBBaseMDSArr;
			}
			set
			{
				if ((this._TSOBBaseMDSArr != value))
				{
					this.OnTSOBBaseMDSArrChanging(value);
					this.SendPropertyChanging();
					this._TSOBBaseMDSArr = value;
					this.SendPropertyChanged("TSOBBaseMDSArr");
					this.OnTSOBBaseMDSArrChanged();
				}
			}
		}
		
		/// <summary>
		/// A rate stored as text of up to 30 characters. Arithmetic needs parsing, which this class
		/// does not do.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBWelfareRate", DbType="NVarChar(30)")]
		public string TSOBWelfareRate
		{
			get
			{
				return this._TSOBWelfareRate;
			}
			set
			{
				if ((this._TSOBWelfareRate != value))
				{
					this.OnTSOBWelfareRateChanging(value);
					this.SendPropertyChanging();
					this._TSOBWelfareRate = value;
					this.SendPropertyChanged("TSOBWelfareRate");
					this.OnTSOBWelfareRateChanged();
				}
			}
		}
		
		/// <summary>
		/// Decimal(18,10) leaves 8 digits before the point and 10 after. 12345678.0123456789 fits,
		/// while 123456789 overflows and fails when submitted, though C# decimal accepts both in
		/// the setter.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBControlQty", DbType="Decimal(18,10)")]
		public System.Nullable<decimal> TSOBControlQty
		{
			get
			{
				return this._TSOBControlQty;
			}
			set
			{
				if ((this._TSOBControlQty != value))
				{
					this.OnTSOBControlQtyChanging(value);
					this.SendPropertyChanging();
					this._TSOBControlQty = value;
					this.SendPropertyChanged("TSOBControlQty");
					this.OnTSOBControlQtyChanged();
				}
			}
		}
		
		/// <summary>
		/// Short text of up to 15 characters, stored as given.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBKindOfPack", DbType="NVarChar(15)")]
		public string TSOBKindOfPack
		{
			get
			{
				return this._TSOBKindOfPack;
			}
			set
			{
				if ((this._TSOBKindOfPack != value))
				{
					this.OnTSOBKindOfPackChanging(value);
					this.SendPropertyChanging();
					this._TSOBKindOfPack = value;
					this.SendPropertyChanged("TSOBKindOfPack");
					this.OnTSOBKindOfPackChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable double. 0 and null are distinct, and the class performs no division with it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBPcsPerCarton", DbType="Float")]
		public System.Nullable<double> TSOBPcsPerCarton
		{
			get
			{
				return this._TSOBPcsPerCarton;
			}
			set
			{
				if ((this._TSOBPcsPerCarton != value))
				{
					this.OnTSOBPcsPerCartonChanging(value);
					this.SendPropertyChanging();
					this._TSOBPcsPerCarton = value;
					this.SendPropertyChanged("TSOBPcsPerCarton");
					this.OnTSOBPcsPerCartonChanged();
				}
			}
		}
		
		/// <summary>
		/// Not computed from TSOBPcsPerCarton or any quantity by this class; the caller's value is
		/// saved.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTotalCarton", DbType="Float")]
		public System.Nullable<double> TSOBTotalCarton
		{
			get
			{
				return this._TSOBTotalCarton;
			}
			set
			{
				if ((this._TSOBTotalCarton != value))
				{
					this.OnTSOBTotalCartonChanging(value);
					this.SendPropertyChanging();
					this._TSOBTotalCarton = value;
					this.SendPropertyChanged("TSOBTotalCarton");
					this.OnTSOBTotalCartonChanged();
				}
			}
		}
		
		/// <summary>
		/// Nullable 30-character code. It is the last column mapped in this class.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TSOBTLblCode", DbType="NVarChar(30)")]
		public string TSOBTLblCode
		{
			get
			{
				return this._TSOBTLblCode;
			}
			set
			{
				if ((this._TSOBTLblCode != value))
				{
					this.OnTSOBTLblCodeChanging(value);
					this.SendPropertyChanging();
					this._TSOBTLblCode = value;
					this.SendPropertyChanged("TSOBTLblCode");
					this.OnTSOBTLblCodeChanged();
				}
			}
		}
		
		/// <summary>
		/// Links to the parent VS4TSO row whose TSODNo equals TSOBTSODNo. IsForeignKey=true marks
		/// this side as the one holding the key, which is why the TSOBTSODNo setter is locked once
		/// this reference has a value.
		/// </summary>
		[global::System.Data.Linq.Mapping.AssociationAttribute(Name="VS4TSO_VS4TSOMB", Storage="_VS4TSO", ThisKey="TSOBTSODNo", OtherKey="TSODNo", IsForeignKey=true)]
		public VS4TSO VS4TSO
		{
			get
			{
				// Reading Entity may trigger a deferred load of the parent through the DataContext
				// when it is not yet loaded. On a new detached entity it yields null.
				return this._VS4TSO.Entity;
			}
			set
			{
				// The old parent is kept so this line can be unlinked from its collection.
				VS4TSO previousValue = this._VS4TSO.Entity;
				// The body runs when the parent differs, or when the reference was never loaded or
				// assigned. Example: on a new line, VS4TSO = null has both sides null, but
				// HasLoadedOrAssignedValue is false, so the key becomes null and later TSOBTSODNo
				// writes throw.
				if (((previousValue != value) 
							|| (this._VS4TSO.HasLoadedOrAssignedValue == false)))
				{
					// A single PropertyChanging is raised even though both the reference and the
					// key field change, which lets the tracker save the original state before
					// either one moves.
					this.SendPropertyChanging();
					if ((previousValue != null))
					{
						// Entity is cleared before Remove, so if removal calls back into this
						// setter with null, the check above finds the reference already null and
						// assigned and does nothing, which stops recursion.
						this._VS4TSO.Entity = null;
						// Takes this line out of the previous parent's collection so it is no
						// longer listed under two parents.
						previousValue.VS4TSOMBs.Remove(this);
					}
					// Assigning Entity marks the reference as assigned, which locks the TSOBTSODNo
					// setter from here on.
					this._VS4TSO.Entity = value;
					if ((value != null))
					{
						// Adding to the new parent's collection keeps both sides consistent. If
						// Add calls back into this setter with the same parent, the check above
						// sees no difference and returns.
						value.VS4TSOMBs.Add(this);
						// Copies the parent key straight into the field, bypassing the TSOBTSODNo
						// setter, so none of its hooks or its named notification fire. Example: a
						// parent with TSODNo "A1" gives _TSOBTSODNo = "A1".
						this._TSOBTSODNo = value.TSODNo;
					}
					else
					{
						// Detaching sets the key field to null. Because the column is NOT NULL,
						// the row needs a new parent, or must be deleted, before it is submitted.
						this._TSOBTSODNo = default(string);
					}
					// Listeners hear about VS4TSO only; bindings on TSOBTSODNo get no notice of
					// the key change made here.
					this.SendPropertyChanged("VS4TSO");
				}
			}
		}
		
		/// <summary>
		/// Subscribed to by the DataContext for change tracking and by UI bindings. The class
		/// raises it only through SendPropertyChanging.
		/// </summary>
		public event PropertyChangingEventHandler PropertyChanging;
		
		/// <summary>
		/// Raised only through SendPropertyChanged, once per accepted change, after the field holds
		/// the new value.
		/// </summary>
		public event PropertyChangedEventHandler PropertyChanged;
		
		/// <summary>
		/// Virtual, so a subclass can change how change-start notices are raised. Nothing is raised
		/// when no handler is attached.
		/// </summary>
		protected virtual void SendPropertyChanging()
		{
			if ((this.PropertyChanging != null))
			{
				// Passes the shared args object, so a handler cannot use the args to learn which
				// property is about to change.
				this.PropertyChanging(this, emptyChangingEventArgs);
			}
		}
		
		/// <summary>
		/// Virtual like its partner. Called after each field write with the name of the property
		/// that changed.
		/// </summary>
		protected virtual void SendPropertyChanged(String propertyName)
		{
			if ((this.PropertyChanged != null))
			{
				// A new args object carries the exact property name on each call. The name strings
				// in the setters must match the property names for bindings to react.
				this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}
	}
}
#pragma warning restore 1591
