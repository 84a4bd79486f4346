<?php $account_links = array('account/index' => 'My Account', 'account/edit' => 'Edit Account', 'account/change_email' => 'Change Email', 'passwordmanager/change' => 'Change Password'); ?>
<div class="container mt-3">
	<ul class="nav nav-tabs account-links">
		<?php foreach ($account_links as $path => $label) { ?>
		<li class="nav-item"><a class="nav-link<?php echo $path == PAGE_NAME . '/' . PAGE_ACTION ? ' active' : ''; ?>" href="<?php print_link(str_replace('/index', '', $path)); ?>"><?php echo $label; ?></a></li>
		<?php } ?>
	</ul>
</div>
