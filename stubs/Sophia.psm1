# Stand-in for the PowerShell module Sophia.psm1, which the program's users keep beside the
# program and which is not in this repository. Each function only writes its name and the
# switch it was given. Every function has its own help block before it, as the edit dialog
# expects; Errors comes last, and no entry names it.

<#
	.SYNOPSIS
	Checks that the script may run here

	.EXAMPLE
	Check
#>
function Check
{
	Write-Output "Check"
}

<#
	.SYNOPSIS
	Creates a restore point

	.EXAMPLE
	CreateRestorePoint
#>
function CreateRestorePoint
{
	Write-Output "CreateRestorePoint"
}

<#
	.SYNOPSIS
	The connected user experiences and telemetry service

	.EXAMPLE
	DiagTrackService -Disable
	DiagTrackService -Enable
#>
function DiagTrackService
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "DiagTrackService -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Offers based on diagnostic data

	.EXAMPLE
	TailoredOffers -Disable
	TailoredOffers -Enable
#>
function TailoredOffers
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "TailoredOffers -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	File name extensions in the file manager

	.EXAMPLE
	FileExtensions -Show
	FileExtensions -Hide
#>
function FileExtensions
{
	param
	(
		[switch]
		$Show,
		[switch]
		$Hide
	)

	Write-Output "FileExtensions -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The search box on the taskbar

	.EXAMPLE
	TaskbarSearch -Hide
	TaskbarSearch -Show
#>
function TaskbarSearch
{
	param
	(
		[switch]
		$Hide,
		[switch]
		$Show
	)

	Write-Output "TaskbarSearch -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The onedrive app

	.EXAMPLE
	OneDriveApp -Uninstall
	OneDriveApp -Install
#>
function OneDriveApp
{
	param
	(
		[switch]
		$Uninstall,
		[switch]
		$Install
	)

	Write-Output "OneDriveApp -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	File sync with onedrive

	.EXAMPLE
	OneDriveSync -Disable
	OneDriveSync -Enable
#>
function OneDriveSync
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "OneDriveSync -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Automatic freeing of disk space

	.EXAMPLE
	StorageSense -Enable
	StorageSense -Disable
#>
function StorageSense
{
	param
	(
		[switch]
		$Enable,
		[switch]
		$Disable
	)

	Write-Output "StorageSense -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The hibernation file

	.EXAMPLE
	Hibernation -Disable
	Hibernation -Enable
#>
function Hibernation
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "Hibernation -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Recently added apps in the start menu

	.EXAMPLE
	StartRecentApps -Hide
	StartRecentApps -Show
#>
function StartRecentApps
{
	param
	(
		[switch]
		$Hide,
		[switch]
		$Show
	)

	Write-Output "StartRecentApps -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The default tiles of the start menu

	.EXAMPLE
	StartTiles -Unpin
	StartTiles -Pin
#>
function StartTiles
{
	param
	(
		[switch]
		$Unpin,
		[switch]
		$Pin
	)

	Write-Output "StartTiles -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The cortana app

	.EXAMPLE
	CortanaApp -Uninstall
	CortanaApp -Install
#>
function CortanaApp
{
	param
	(
		[switch]
		$Uninstall,
		[switch]
		$Install
	)

	Write-Output "CortanaApp -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Apps running in the background

	.EXAMPLE
	BackgroundApps -Disable
	BackgroundApps -Enable
#>
function BackgroundApps
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "BackgroundApps -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The game bar

	.EXAMPLE
	XboxGameBar -Disable
	XboxGameBar -Enable
#>
function XboxGameBar
{
	param
	(
		[switch]
		$Disable,
		[switch]
		$Enable
	)

	Write-Output "XboxGameBar -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Hardware-accelerated gpu scheduling

	.EXAMPLE
	GPUScheduling -Enable
	GPUScheduling -Disable
#>
function GPUScheduling
{
	param
	(
		[switch]
		$Enable,
		[switch]
		$Disable
	)

	Write-Output "GPUScheduling -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	A monthly disk cleanup task

	.EXAMPLE
	CleanupTask -Register
	CleanupTask -Unregister
#>
function CleanupTask
{
	param
	(
		[switch]
		$Register,
		[switch]
		$Unregister
	)

	Write-Output "CleanupTask -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	A monthly task that empties the temp folder

	.EXAMPLE
	TempTask -Register
	TempTask -Unregister
#>
function TempTask
{
	param
	(
		[switch]
		$Register,
		[switch]
		$Unregister
	)

	Write-Output "TempTask -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Network protection of the antivirus

	.EXAMPLE
	NetProtection -Enable
	NetProtection -Disable
#>
function NetProtection
{
	param
	(
		[switch]
		$Enable,
		[switch]
		$Disable
	)

	Write-Output "NetProtection -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Detection of potentially unwanted apps

	.EXAMPLE
	PUAppsDetection -Enable
	PUAppsDetection -Disable
#>
function PUAppsDetection
{
	param
	(
		[switch]
		$Enable,
		[switch]
		$Disable
	)

	Write-Output "PUAppsDetection -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The cast to device item of the context menu

	.EXAMPLE
	CastToDevice -Hide
	CastToDevice -Show
#>
function CastToDevice
{
	param
	(
		[switch]
		$Hide,
		[switch]
		$Show
	)

	Write-Output "CastToDevice -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The share item of the context menu

	.EXAMPLE
	ShareMenu -Hide
	ShareMenu -Show
#>
function ShareMenu
{
	param
	(
		[switch]
		$Hide,
		[switch]
		$Show
	)

	Write-Output "ShareMenu -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	The power plan: high performance

	.EXAMPLE
	PowerPlan -High
	PowerPlan -Balanced
#>
function PowerPlan
{
	param
	(
		[switch]
		$High,
		[switch]
		$Balanced
	)

	Write-Output "PowerPlan -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Changes nothing

	.EXAMPLE
	LeaveAlone
#>
function LeaveAlone
{
	Write-Output "LeaveAlone"
}

<#
	.SYNOPSIS
	The stable update channel

	.EXAMPLE
	UpdateChannel -Stable
	UpdateChannel -Preview
#>
function UpdateChannel
{
	param
	(
		[switch]
		$Stable,
		[switch]
		$Preview
	)

	Write-Output "UpdateChannel -$($PSBoundParameters.Keys)"
}

<#
	.SYNOPSIS
	Refreshes the desktop, the environment variables and the taskbar

	.EXAMPLE
	Refresh
#>
function Refresh
{
	Write-Output "Refresh"
}

<#
	.SYNOPSIS
	Lists the errors of the run

	.EXAMPLE
	Errors
#>
function Errors
{
	Write-Output "Errors"
}
