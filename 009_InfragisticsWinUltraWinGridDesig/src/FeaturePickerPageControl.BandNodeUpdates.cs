using System;
using System.Windows.Forms;
using System.ComponentModel.Design;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win;
using Infragistics.Design;
using Infragistics.Win.UltraWinGrid;
using System.Security.Permissions;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinGrid.Design
{
	internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, IToolTipItem
	{
		#region OnPropertyChangedDeferred

		private void OnPropertyChangedDeferred( )
		{
			if ( this.deferredOnPropertyChangedPending )
			{
				// Cleared first so one deferred request is handled at most once.
				this.deferredOnPropertyChangedPending = false;

				// Skip if ignorePreviewGridPropertyChangedEvent is set.
				//
				if ( !this.ignorePreviewGridPropertyChangedEvent )
				{
					// While loading, dataSource is set twice, first to null and then
					// to the actual datasource object. But two getting set to null,
					// DisplayLayout.SupportDataErrorInfo() gets called which when leads
					// to a band getting created which when it itself is added leads
					// to another layout and band creation. So don't copy the layout
					// while initializing the host or when the designed grid has no
					// data structure.
					//
					if ( !this.inHostInitialize && Utility.DoesGridHaveDataStructure( this.gridTemp ) )
					{
						// Capture expansion before the copy, since the band nodes under "A" may be
						// cleared and rebuilt below and would lose it. Arrays are sized by the
						// band count taken before the copy.
						bool[] expandedBands = new bool[ gridTemp.DisplayLayout.Bands.Count ];
						// Card view nodes exist only when the designed grid is an UltraGrid.
						if ( typeOfGridBeingDesigned == typeof( UltraGrid ) )
							GetBandNodesExpandedStatus( treeFeatures.GetNodeByKey( "A" ).Nodes, expandedBands );

						bool[] fixedBands = new bool[ gridTemp.DisplayLayout.Bands.Count ];
						GetBandNodesExpandedStatus( treeFeatures.GetNodeByKey("C").Nodes, fixedBands );

						// Computed before CopyDisplayLayout so the comparison reflects the
						// designed grid's structure prior to the copy.
						bool gridDataStructuresEquivalent = GetGridDataStructuresAreEquivalent( gridTemp, gridPreviewFeatures );

						Utility.CopyDisplayLayout( gridPreviewFeatures, gridTemp, PropertyCategories.All );

						// Set the dirty state so that the components editor form gets displayed afetr the properties have taken
						// into consideration. Otherwise, upon setting of a different data source, all the property changes
						// that may be made to the grid don't get applied to it.
						//						
						if ( this.fireDirtyStateChangedInOnPropertyChangedDeferred )
							this.OnSettingsDirty( EventArgs.Empty );

						if ( ! gridDataStructuresEquivalent )
						{
							// Update the features nodes with respect to the bands because the
							// assgined data source may have created new bands in our grid which we
							// need to show.
							// Added the ability to disable all the events on TreeViewEvents.
							//
							this.treeFeatures.BeginUpdate( );
							// Events stay off while nodes are cleared, re-added and expanded, so
							// the rebuild doesn't fire the tree's handlers. They are re-enabled
							// before EndUpdate.
							this.treeFeatures.EventManager.AllEventsEnabled = false;
                        
							if ( typeOfGridBeingDesigned == typeof( UltraGrid ) )
							{
								this.UpdateCardViewBandNodes( this.gridTemp );
								SetBandNodesExpandedStatus( treeFeatures.GetNodeByKey( "A" ).Nodes, expandedBands );
							}
						    
							this.UpdateFixedHeaderBandNodes( this.gridTemp );
							SetBandNodesExpandedStatus( treeFeatures.GetNodeByKey("C").Nodes, fixedBands );

							// Added the ability to disable all the events on TreeViewEvents.
							//
							this.treeFeatures.EventManager.AllEventsEnabled = true;
							this.treeFeatures.EndUpdate( );
						}
						else
						{
							// Same structure, so the band nodes are kept and only the column check
							// states under "C" are refreshed from gridTemp.
							UltraTreeNode fixedHeadersRootNode = this.treeFeatures.GetNodeByKey( "C" );
							if ( null != fixedHeadersRootNode )
							{
								UltraTreeNode bandNode;
								NodeEnumerator childBandNodeEnumerator = fixedHeadersRootNode.Nodes.GetEnumerator( );
								while ( childBandNodeEnumerator.MoveNext( ) )
								{
									bandNode = childBandNodeEnumerator.Current;
									if ( null != bandNode && null != (((NodeInfo)bandNode.Tag).NodeData as BandInfo) )
									{
										this.UpdateFixedHeaderColumnNodes( bandNode );
									}
								}
							}
						}
					}
				}
			}

			// Reset on every call, pending or not, so clearing this flag suppresses the dirty
			// event for one run only.
			this.fireDirtyStateChangedInOnPropertyChangedDeferred = true;
		}

		#endregion // OnPropertyChangedDeferred

		#region SetBandNodesExpandedStatus

		private void SetBandNodesExpandedStatus( TreeNodesCollection nodes, bool[] expandedBands )
		{
			UltraTreeNode node;
			
			NodeEnumerator bandNodeEnumerator = nodes.GetEnumerator( );

			while ( bandNodeEnumerator.MoveNext( ) )
			{
				node = bandNodeEnumerator.Current;

				// Every node visited must carry a NodeInfo tag, or the cast throws.
				if ( null != node && null != ((NodeInfo)node.Tag).NodeData as BandInfo )
				{
					BandInfo bandInfo = ((NodeInfo)node.Tag).NodeData as BandInfo;

					if ( null != bandInfo )
						node.Expanded = expandedBands[ bandInfo.BandIndex ];

					// Recurses only into band nodes, because child bands sit under their parent
					// band's node.
					this.SetBandNodesExpandedStatus( node.Nodes, expandedBands );
				}
			}
		}
		#endregion // SetBandNodesExpandedStatus

		#region SetNodeCheckedState

		private void SetNodeCheckedState( string nodeKey, bool checkState )
		{
			UltraTreeNode featureNode = this.treeFeatures.GetNodeByKey( nodeKey );
			if ( null != featureNode )
			{
				featureNode.CheckedState = Utility.CheckStateFromBool( checkState );
			}
		}

		#endregion // SetNodeCheckedState

		#region UpdateCardViewBandNodes

		/// <summary>
		/// Adds the bands' nodes.
		/// </summary>
		/// <param name="grid"></param>
		private void UpdateCardViewBandNodes( UltraGridBase grid )
		{
			UltraTreeNode rootNode = this.treeFeatures.GetNodeByKey( "A" );
			
			if ( rootNode != null )
			{
				// Remove all child nodes.
				//
				rootNode.Nodes.Clear( );

				// If no child bands, add card view's active to this grid.
				//
				if ( grid.DisplayLayout.Bands.Count < 2 )
				{
					// With one band there is no hierarchy, so a single checkbox node for band 0 is
					// added directly. Bands[0] requires at least one band.
					UltraTreeNode cardViewNode = rootNode.Nodes.Add( "A1_0", SR.GetString( "FeaturePicker_Node_CardView_Active" ) );
					
					BandInfo bandInfo = new BandInfo( 0 );
					cardViewNode.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_CardView_Active" ), bandInfo, true );
					cardViewNode.Override.NodeStyle = NodeStyle.CheckBox;
					cardViewNode.CheckedState = Utility.CheckStateFromBool( grid.DisplayLayout.Bands[0].CardView );
				}
				else
				{
					this.AddCardViewFeatureNodeForBand( rootNode.Nodes, grid.DisplayLayout.Bands[ 0 ] );
				}
			}

		}

		#endregion // UpdateCardViewBandNodes

		#region UpdateFixedHeaderBandNodes

		private void UpdateFixedHeaderBandNodes( UltraGridBase grid )
		{
			UltraTreeNode rootNode = this.treeFeatures.GetNodeByKey( "C" );
			
			if ( rootNode != null )
			{
				// Remove band nodes.
				//
				object[] allNodes = rootNode.Nodes.All;
				// Iterates the All snapshot so removing from the collection doesn't disturb the
				// loop. Only band-tagged nodes go; other feature nodes under the root stay.
				foreach ( UltraTreeNode node in allNodes )
				{
					if ( null != node &&
						null != ((NodeInfo)node.Tag).NodeData as BandInfo )
					{
						rootNode.Nodes.Remove( node );
					}
				}

				if ( Utility.DoesGridHaveDataStructure( grid ) )
				{
					// Only band 0 is passed.
					this.AddFixedHeaderFeatureNodeForBand( rootNode.Nodes, grid.DisplayLayout.Bands[ 0 ] );
				}
			}
		}

		#endregion // UpdateFixedHeaderBandNodes

		#region UpdateFixedHeaderColumnNodes

		private void UpdateFixedHeaderColumnNodes( UltraTreeNode bandNode )
		{
			UltraTreeNode node;
			BandInfo bandInfo;
			ColumnInfo columnInfo;
			
			NodeEnumerator childBandNodeEnumerator = bandNode.Nodes.GetEnumerator( );

			// Set the state of each child node
			//
			while ( childBandNodeEnumerator.MoveNext( ) )
			{
				node = childBandNodeEnumerator.Current;
				if ( null != node )
				{
					bandInfo = ((NodeInfo)node.Tag).NodeData as BandInfo;
					if ( null != bandInfo )
					{
						// Recursion for multiple bands nodes
						//
						this.UpdateFixedHeaderColumnNodes( node );
					}

					columnInfo = ((NodeInfo)node.Tag).NodeData as ColumnInfo;

					if ( null != columnInfo )
					{
						// A column node whose band or column index is no longer in gridTemp keeps
						// its previous check state.
						try
						{
							// Proper column node, so set checked state accordingly.
							//
							node.CheckedState = Utility.CheckStateFromBool(
								this.gridTemp.DisplayLayout.Bands[columnInfo.BandIndex].Columns[columnInfo.ColumnIndex].Header.Fixed
								);
						}
						catch{}
					}
				}
			}
		}

		#endregion // UpdateFixedHeaderColumnNodes

		#region UpdateScrollTipBandNodes

		/// <summary>
		/// Adds the bands' nodes.
		/// </summary>
		/// <param name="grid"></param>
		private void UpdateScrollTipBandNodes( UltraGridBase grid )
		{
			UltraTreeNode rootNode = this.treeFeatures.GetNodeByKey( FEATURENODE_SCROLLTIPS );
			
			if ( rootNode != null )
			{
				// Remove band nodes.
				//
				object[] allNodes = rootNode.Nodes.All;
				foreach ( UltraTreeNode node in allNodes )
				{
					if ( null != node &&
						null != ((NodeInfo)node.Tag).NodeData as BandInfo )
					{
						rootNode.Nodes.Remove( node );
					}
				}

				if ( Utility.DoesGridHaveDataStructure( grid ) )
				{
					this.AddScrollTipsFeatureNodeForBand( rootNode.Nodes, grid.DisplayLayout.Bands[ 0 ] );
				}
			}
		}

		#endregion // UpdateScrollTipBandNodes
	}
}
