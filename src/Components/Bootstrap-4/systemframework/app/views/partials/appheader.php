__submenustylelisttag
<div id="app-header" class="__navbartype">
	__menuhtmlcontent
	__ifloginconditionopen
	__usermenuicon
	__userrolelabel
	__usermenuincludestatement
	__userprofileincludestatement
	__ifloginconditionclose
	__headerpagelink
</div>
<?php echo Html::flash_msg(); ?>
